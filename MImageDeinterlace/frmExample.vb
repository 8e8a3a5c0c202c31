Imports System.Threading
Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.ImageProcessing

Public Class frmExample
    Inherits System.Windows.Forms.Form

    'MIL constants
    Private Const IMAGE_FILE = "InterlacedBird.mim" 'Interlaced image

    'Deinterlace mode
    Private Const DEINTERLACE_NONE As Integer = 0
    Private Const DEINTERLACE_AVERAGE As Integer = 1
    Private Const DEINTERLACE_DISCARD As Integer = 2
    Private Const DEINTERLACE_MOTION_DETECT As Integer = 3
    Private Const DEINTERLACE_ADAPTIVE As Integer = 4

    ' Constants used in MIL motion detection.
    Private Const MOTION_DETECT_NUM_FRAMES As Integer = 3
    Private Const MOTION_DETECT_THRESHOLD As Integer = 20

    ''' <summary>
    ''' This is the size of the grab ring. It must exceed MOTION_DETECT_NUM_FRAMES for the single
    ''' wrap in the motion index to stay in range.
    ''' </summary>
    Private Const NUM_GRAB_IMAGES As Integer = 4

    'Global variables'
    Public StepNumber As Integer = 1 'Current step number
    Dim ImagePath As String = ""
    Dim GrabThread As Thread
    ''' <summary>
    ''' 1 means no grab thread is running. It starts at 1 so that closing the form before step 4
    ''' does not join a thread that was never created.
    ''' </summary>
    Dim StopGrabThread As Integer = 1

    Dim GrabImages(NUM_GRAB_IMAGES - 1) As IImage
    ''' <summary>
    ''' These slots hold references to images in GrabImages and allocate no buffers of their own.
    ''' </summary>
    Dim PreviousImages(MOTION_DETECT_NUM_FRAMES - 1) As IImage

    Dim DeinterlaceMethod As Integer = DEINTERLACE_NONE

    ''' <summary>
    ''' CurrentGrabIndex holds the frame being processed and NextGrabIndex the grab target.
    ''' NextGrabIndex stays (CurrentGrabIndex + 1) Mod NUM_GRAB_IMAGES.
    ''' </summary>
    Dim CurrentGrabIndex As Integer = 0
    Dim NextGrabIndex As Integer = 1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ImagingRuntime.Activation.Activate(Me)

    End Sub

    Private Sub MImageDeinterlace_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The file name is appended with no separator, so this path is used exactly as
            ' returned.
            ImagePath = AxMApplication1.ActiveMILImagesPath

            'Restore image to image buffer
            ImageBuffer.Load(ImagePath & IMAGE_FILE, True)

            'Fit the form to the displayed image
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer, "", 1, 1)

            'Set the form position at the top-left corner of the desktop
            Me.SetDesktopLocation(0, 0)

            lblComment.Text = "This image has been grabbed using an interlaced camera." & ControlChars.CrLf & "Click <Next> or press <Enter> to continue."

        Catch ex As Exception
            MessageBox.Show(ex.Message & ControlChars.CrLf & ControlChars.CrLf & "Click <Next> or press <Enter> to end. ", ex.Source)
            ' Setting the step to 0 marks that the image failed to load.
            StepNumber = 0
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Try
            ' Adjust the current step number.
            ExampleHelpers.AdjustStepNumber(Me)

            ' Based on the new step number, perform required actions.
            Select Case StepNumber
                Case 2
                    cmdNext.Enabled = False

                    ImageProcessing.DeinterlaceParameters.DeinterlaceType = ImpDeinterlaceTypeConstants.impDeinterlaceAverage

                    ImageProcessing.Deinterlace()

                    lblComment.Text = "The image has been deinterlaced using the impDeinterlaceAverage algorithm." & ControlChars.CrLf & _
                            "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 3
                    cmdNext.Enabled = False

                    'Restore image to image buffer
                    ImageBuffer.Load(ImagePath & IMAGE_FILE, True)

                    ImageProcessing.DeinterlaceParameters.DeinterlaceType = ImpDeinterlaceTypeConstants.impDeinterlaceDiscard

                    ImageProcessing.Deinterlace()

                    lblComment.Text = "The image has been deinterlaced using the impDeinterlaceDiscard algorithm." & ControlChars.CrLf & _
                            "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 4
                    Dim GrabImage As Integer

                    cmdNext.Enabled = False
                    Try
                        Digitizer.Allocate()
                    Catch ex As Exception
                        ' If the allocation of the digitizer interface failed, then skip the next 5 steps
                        StepNumber = -1
                    End Try

                    ' StepNumber becomes -1 when the allocation fails, and then no grab buffers or
                    ' thread are created.
                    If (StepNumber = 4) Then

                        ' Allocate the grab images.
                        For GrabImage = 0 To (NUM_GRAB_IMAGES - 1)

                            ' Each buffer matches the digitizer's size and bands. It must allow
                            ' both grabbing and processing, because it is the grab target and also
                            ' the Deinterlace source.
                            GrabImages(GrabImage) = AxMApplication1.CreateObject("MIL.Image", False)

                            GrabImages(GrabImage).SizeX = Digitizer.SizeX
                            GrabImages(GrabImage).SizeY = Digitizer.SizeY
                            GrabImages(GrabImage).NumberOfBands = Digitizer.NumberOfBands
                            GrabImages(GrabImage).CanGrab = True
                            GrabImages(GrabImage).CanProcess = True

                            ' Allocate the image object.
                            GrabImages(GrabImage).Allocate()

                        Next GrabImage

                        ' Adjust the display size.
                        ExampleHelpers.AdjustFormFromDigSize(Me, Digitizer, ImageBuffer)

                        ' Set the grab mode to asynchronous.
                        Digitizer.GrabMode = DigGrabModeConstants.M_ASYNCHRONOUS


                        ' grab into image 1 to initialize the grab sequence.
                        Digitizer.Image = GrabImages(0)
                        ' This first grab fills buffer 0, which the loop processes first because
                        ' CurrentGrabIndex starts at 0 and NextGrabIndex at 1.
                        Digitizer.Grab()

                        ' Enable the grab thread.
                        StopGrabThread = 0

                        ' Start without deinterlacing.
                        DeinterlaceMethod = DEINTERLACE_NONE

                        ' Start the grabbing thread.
                        GrabThread = New Thread(AddressOf GrabThreadSub)
                        ' The thread uses the ActiveX controls, so it is started in a
                        ' single-threaded apartment.
                        GrabThread.ApartmentState = ApartmentState.STA
                        GrabThread.Start()

                        lblComment.Text = "The grabbed image is displayed." & ControlChars.CrLf & _
                                "Click <Next> or press <Enter> to continue."

                    Else

                        lblComment.Text = "No digitizer can be allocated." & ControlChars.CrLf & _
                                "Skipping deinterlacing of grabbed images." & ControlChars.CrLf & _
                                "Click <Next> or press <Enter> to end."

                    End If

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 5
                    cmdNext.Enabled = False

                    ' Set the method used to deinterlace.
                    Interlocked.Exchange(DeinterlaceMethod, DEINTERLACE_AVERAGE)

                    ' Set the processing type in the grabbing thread to deinterlace using impDeinterlaceAverage.
                    ImageProcessing.DeinterlaceParameters.DeinterlaceType = ImpDeinterlaceTypeConstants.impDeinterlaceAverage

                    lblComment.Text = "The grabbed image image is deinterlaced using the impDeinterlaceAverage algorithm." & ControlChars.CrLf & _
                       "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 6
                    cmdNext.Enabled = False

                    ' Set the method used to deinterlace.
                    Interlocked.Exchange(DeinterlaceMethod, DEINTERLACE_DISCARD)

                    ' Set the processing type in the grabbing thread to deinterlace using impDeinterlaceDiscard.
                    ImageProcessing.DeinterlaceParameters.DeinterlaceType = ImpDeinterlaceTypeConstants.impDeinterlaceDiscard

                    lblComment.Text = "The grabbed image image is deinterlaced using the impDeinterlaceDiscard algorithm." & ControlChars.CrLf & _
                       "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 7

                    cmdNext.Enabled = False

                    ' Set the method used to deinterlace.
                    Interlocked.Exchange(DeinterlaceMethod, DEINTERLACE_MOTION_DETECT)

                    ' Set the processing type in the grabbing thread to deinterlace using impDeinterlaceMotionDetect.
                    ImageProcessing.DeinterlaceParameters.DeinterlaceType = ImpDeinterlaceTypeConstants.impDeinterlaceMotionDetect
                    ' motion detection processing attributes.
                    ImageProcessing.DeinterlaceParameters.MotionDetection.NumberOfFrames = MOTION_DETECT_NUM_FRAMES
                    ImageProcessing.DeinterlaceParameters.MotionDetection.Threshold = MOTION_DETECT_THRESHOLD
                    ImageProcessing.DeinterlaceParameters.MotionDetection.Output = ImpMotionDetectionOutputConstants.impMotionDetectionOutputBinary

                    lblComment.Text = "The motion is detected on grabbed images." & ControlChars.CrLf & _
                       "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 8

                    cmdNext.Enabled = False

                    ' Set the processing type in the grabbing thread to deinterlace using impDeinterlaceAdaptiveDiscard.
                    Interlocked.Exchange(DeinterlaceMethod, DEINTERLACE_ADAPTIVE)
                    ' DeinterlaceType and the motion settings from step 7 are kept. Only the
                    ' output form changes here.
                    ImageProcessing.DeinterlaceParameters.MotionDetection.Output = ImpMotionDetectionOutputConstants.impMotionDetectionOutputImage

                    lblComment.Text = "The grabbed image is deinterlaced using the impDeinterlaceAdaptiveDiscard algorithm." & ControlChars.CrLf & _
                       "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                    ' The next steps terminate the grabbing thread and clean up.
                Case 9
                    cmdNext.Enabled = False

                    lblComment.Text = "Waiting for thread to end..."
                    ' Join blocks the UI thread, so the label is repainted now or the text would
                    ' not show.
                    lblComment.Update()

                    ' end the grab off thread
                    Interlocked.Exchange(StopGrabThread, 1)

                    ' wait for the thread to end.
                    GrabThread.Join()

                    lblComment.Text = "This is the last grabbed image." & ControlChars.CrLf & _
                       "Click <Next> or press <Enter> to continue."

                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case 10

                    cmdNext.Enabled = False
                    lblComment.Text = "Click <Next> or press <Enter> to end."
                    cmdNext.Enabled = True
                    cmdNext.Focus()

                Case Else
                    ' Any step number that has no case closes the form, and Closing stops the
                    ' thread if it is still running.
                    Me.Close()
            End Select

        Catch ex As Exception

            ' Display the exception.
            MessageBox.Show(ex.Message, ex.Source)
            StepNumber = -1
            lblComment.Text = "Click <Next> or press <Enter> to end."
            cmdNext.Enabled = True
            cmdNext.Focus()
        End Try
    End Sub

    ' Grabbing thread function.  It loops out on the digitizer, and handles
    ' the image processing and display.
    '
    '
    Private Sub GrabThreadSub()
        Dim ImageIndex As Integer
        Dim MotionDetectImageIndex As Integer

        ' Grab image loop.
        While (StopGrabThread <> 1)

            ' Start the next image grab.
            Digitizer.Image = GrabImages(NextGrabIndex)
            ' The digitizer is in asynchronous mode, so this grab fills the next ring buffer while
            ' the buffer grabbed last time is processed below.
            Digitizer.Grab()

            ' DeinterlaceMethod is read again on every pass, so a step change takes effect from
            ' the next frame. Motion detection and adaptive mode both use the Else branch.
            If (DeinterlaceMethod = DEINTERLACE_NONE) Then
                ' If no processing, then copy the image to the display buffer.
                ImageBuffer.Copy(GrabImages(CurrentGrabIndex))
            ElseIf ((DeinterlaceMethod = DEINTERLACE_AVERAGE) Or (DeinterlaceMethod = DEINTERLACE_DISCARD)) Then
                ' Set the source image.
                ImageProcessing.Source1 = GrabImages(CurrentGrabIndex)

                ' deinterlace using the selected algorithm.
                ImageProcessing.Deinterlace()
            Else

                ' Define the images in the lag buffer to be used for motion detection processing.
                For ImageIndex = 0 To (MOTION_DETECT_NUM_FRAMES - 1)
                    ' Define the previous image.
                    MotionDetectImageIndex = CurrentGrabIndex - MOTION_DETECT_NUM_FRAMES + ImageIndex + 1

                    ' The lowest raw index is CurrentGrabIndex - MOTION_DETECT_NUM_FRAMES + 1, at
                    ' least -2, so one wrap by NUM_GRAB_IMAGES (4) keeps it in range. Example:
                    ' CurrentGrabIndex 1 gives -1, 0, 1, wrapped to 3, 0, 1.
                    If (MotionDetectImageIndex < 0) Then
                        MotionDetectImageIndex += NUM_GRAB_IMAGES
                    End If


                    PreviousImages(ImageIndex) = GrabImages(MotionDetectImageIndex)
                Next ImageIndex
                ' The array is filled oldest to newest from the ring and is rebuilt for every
                ' frame.
                ImageProcessing.Deinterlace(PreviousImages)
            End If

            ' Increment the two pointers pointing to the grabbed images.
            CurrentGrabIndex = NextGrabIndex

            ' Next buffer index.
            NextGrabIndex = ((NextGrabIndex + 1) Mod NUM_GRAB_IMAGES)


        ' End of grab image loop.
        End While
    End Sub

    'Handler for the Closing event of the Form.
    '
    '
    Private Sub frmExample_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' The value is 0 only between the thread start in step 4 and the stop in step 9.
        If (StopGrabThread = 0) Then
            cmdNext.Enabled = False

            lblComment.Text = "Waiting for thread to end..."
            ' Join blocks the UI thread, so the label is repainted first.
            lblComment.Update()

            ' end the grab of thread
            Interlocked.Exchange(StopGrabThread, 1)

            ' wait for the thread to end.
            GrabThread.Join()

        End If
    End Sub

End Class
