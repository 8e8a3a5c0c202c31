Imports Matrox.ActiveMIL.Registration


'*******************************************************************************
'
' File name: MRegistration.vb
'
' Synopsis:  This program uses the Registration OCX. It is an example of
'            combining many source images into a mosaic image. It matches a
'            serie of overlapping images and creates a mosaic image from those
'            images. 
'
'*******************************************************************************
''' <summary>
''' Each Next click runs one step: steps 2 to 4 load the sources, step 5 registers and composes the
''' mosaic, step 6 marks it, and any other step closes the form.
''' </summary>
Public Class frmExample

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ImagingRuntime.Activation.Activate(Me)

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Global Variables
    Const NUM_IMAGES_TO_REGISTER = 3                  'Number of images to register.
    ''' <summary>
    ''' File names are built as path + this + index + extension, so index 0 loads
    ''' "CircuitBoardPart0.mim".
    ''' </summary>
    Const IMAGE_FILES_SOURCE = "CircuitBoardPart"     'Source image file names.
    Const IMAGE_FILES_SOURCE_EXT = ".mim"
    Public StepNumber As Integer = 1

    ''' <summary>
    ''' Holds indices 0 to 2, which must match the Image1 to Image3 assignments in Load and the
    ''' file-name suffixes 0 to 2.
    ''' </summary>
    Dim ArrayOfImages(NUM_IMAGES_TO_REGISTER - 1) As AxMatrox.ActiveMIL.AxMImage

    '--------------------------------------START-------------------------------------
    Private Sub MRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Put the form top/left corner at the screen coordinate (0,0).
            SetDesktopLocation(0, 0)

            'Put each image into an element of an array.
            ArrayOfImages(0) = Image1
            ArrayOfImages(1) = Image2
            ArrayOfImages(2) = Image3

            'Initial text.
            lblComment.Text = "This program will make a mosaic from many source images." _
                            & ControlChars.NewLine _
                            & "Click <Next> or press <Enter> to continue."
        Catch Except As Exception
            System.Windows.Forms.MessageBox.Show(Except.Message _
                                               & ControlChars.NewLine _
                                               & ControlChars.NewLine _
                                               & "Click <Next> or press <Enter> to end. " _
                                               , Except.Source)
            StepNumber = 0
        End Try

    End Sub

    '-------------------------------------NEXT--------------------------------------
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ExampleHelpers.AdjustStepNumber(Me)

        'Local variables. 
        Dim TextLabel As String
        Dim ImageIndex As Integer
        Dim BoxCenterX As Integer
        Dim BoxCenterY As Integer
        Dim BoxCenterXFp As Double
        Dim BoxCenterYFp As Double
        Dim BoxCenterOutX As Double
        Dim BoxCenterOutY As Double

        ' Only steps 2 to 6 do work here; any other value, including the 0 or -1 set on failure,
        ' reaches Case Else.
        Select Case StepNumber
            ' Steps 2 to 4 must all run before step 5, because Calculate uses every array element.
            Case 2
                'Load and display the first image.
                LoadSourceImage(0)

            Case 3
                'Load and display the second image.
                LoadSourceImage(1)

            Case 4
                'Load and display the third image.
                LoadSourceImage(2)

            Case 5
                'Enable/Disable the proper buttons.
                cmdNext.Enabled = False

                'Perform the registration. Search and match the images data.
                Registration.Calculate(ArrayOfImages)

                If Registration.Results.RegistrationStatus = RegRegistrationStatusConstants.M_OK Then
                    'Allocate an image buffer for the mosaic.
                    ImageBuffer.SizeX = Registration.Results.MosaicParameters.SizeX
                    ImageBuffer.SizeY = Registration.Results.MosaicParameters.SizeY
                    ' The mosaic takes its band count, depth and type from Image1, so the other
                    ' sources are expected to share Image1's format.
                    ImageBuffer.NumberOfBands = Image1.NumberOfBands
                    ImageBuffer.DataDepth = Image1.DataDepth
                    ImageBuffer.DataType = Image1.DataType
                    ' Allocate must come after all size and format properties are set.
                    ImageBuffer.Allocate()

                    'Clear the mosaic image.
                    ImageBuffer.Clear()

                    'Compose the mosaic image.
                    Registration.ComposeMosaic(ArrayOfImages, ImageBuffer)

                    'Resize the form to fit the mosaic image.
                    ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)

                    'Show the mosaic image in the display.
                    Display.Image = ImageBuffer
                    TextLabel = "Mosaic image." & ControlChars.NewLine
                Else
                    'Registration encountered a problem.
                    StepNumber = -1  'Skip to error message.
                    ' StepNumber is -1 at this point, so the next click runs no further mosaic
                    ' step.
                    TextLabel = "Error: Registration was not successful." _
                                 & ControlChars.NewLine
                End If

                'Display the comment.
                lblComment.Text = TextLabel & "Click <Next> or press <Enter> to continue."

                'Enable/Disable the Next button.
                cmdNext.Enabled = True
                ' Focus goes back to Next so Enter, the form's AcceptButton, keeps advancing.
                cmdNext.Focus()

            Case 6
                'Disable the Next button.
                cmdNext.Enabled = False

                'Draw the number of each image on the mosaic.
                Registration.Results.Draw(GraphicContext, RegDrawResultsOperationConstants.M_DRAW_INDEX)

                'Draw the bounding box and the center of all input images in the mosaic image.
                Registration.Results.Draw(GraphicContext, RegDrawResultsOperationConstants.M_DRAW_BOX)
                For ImageIndex = 1 To Registration.Results.Count
                    ' The center is taken in source-image coordinates, so a 640 x 480 image gives
                    ' 320.0, 240.0. ImageIndex is 1-based, while the array is 0-based.
                    BoxCenterXFp = 0.5 * ArrayOfImages(ImageIndex - 1).SizeX
                    BoxCenterYFp = 0.5 * ArrayOfImages(ImageIndex - 1).SizeY
                    ' Maps the source center onto the mosaic, where the cross is drawn.
                    Registration.ConvertCoordinate(ImageIndex - 1, _
                                                   -2147483646, _
                                                   BoxCenterXFp, _
                                                   BoxCenterYFp, _
                                                   BoxCenterOutX, _
                                                   BoxCenterOutY)
                    ' CInt rounds to the nearest pixel, so an output of 319.6 gives 320.
                    BoxCenterX = CInt(BoxCenterOutX)
                    BoxCenterY = CInt(BoxCenterOutY)
                    ' The region is 9 x 9 pixels around the center, so a center of 320 spans 316
                    ' to 324.
                    GraphicContext.DrawingRegion.StartX = BoxCenterX - 4
                    GraphicContext.DrawingRegion.StartY = BoxCenterY - 4
                    GraphicContext.DrawingRegion.EndX = BoxCenterX + 4
                    GraphicContext.DrawingRegion.EndY = BoxCenterY + 4
                    GraphicContext.Cross()
                Next ImageIndex

                'Display the comment.
                lblComment.Text = "The bounding boxes and the center of all source images have been drawn in the mosaic." _
                                & ControlChars.NewLine _
                                & "Click <Next> or press <Enter> to end."

                'Enable/Disable the Next button.
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case Else
                'End of the application:
                'The Next button is set to Close the application.
                Me.Close()
        End Select

    End Sub

    '-----------------------------------LOAD IMAGE----------------------------------
    Private Sub LoadSourceImage(ByVal ImageIndex As Integer)
        'Disable the Next button as soon as pressed.
        cmdNext.Enabled = False

        'Load a source image.
        ArrayOfImages(ImageIndex).Load(Application1.ActiveMILImagesPath + _
                                       IMAGE_FILES_SOURCE + _
                                       ImageIndex.ToString + _
                                       IMAGE_FILES_SOURCE_EXT, _
                                       True)

        'Show the source in the display.
        Display.Image = ArrayOfImages(ImageIndex)

        'Resize the form to fit the source image.
        ExampleHelpers.AdjustFormFromImage(Me, ArrayOfImages(ImageIndex), "", 1.0, 1.0)

        'Display the comment.
        lblComment.Text = "Image " + _
                           ImageIndex.ToString + _
                           ControlChars.NewLine + _
                           "Click <Next> or press <Enter> to continue."

        'Enable/Disable the Next button.
        cmdNext.Enabled = True
        cmdNext.Focus()

    End Sub

End Class 'End of class frmExample.
