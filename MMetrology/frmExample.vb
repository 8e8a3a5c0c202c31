' Runs a step-by-step Metrology demo in a form. Each click on the Next button advances StepNumber,
' and the Select block performs one stage, drawing on the display overlay through GraphicContext
' and filling listResults. Steps 2–4 calculate MetrologySimple on the first image, then draw its
' regions, list its features and report its first tolerance. Step 5 loads a second image and
' attaches a calibration, and steps 6–8 repeat the calculate, draw and list cycle with
' MetrologyComplete. Steps 9–12 locate a model with ModelFinder and re-run MetrologyComplete from
' the found position. Later steps read results computed by earlier ones, so the order matters, and
' any step number outside 2–13 closes the form.
#Region "Imports directives"
Option Strict Off
Option Explicit On
Imports Matrox.ActiveMIL
Imports Matrox.ActiveMIL.AppSupport
#End Region

Public Class frmExample
#Region "Constants"
    ''' <summary>
    ''' Bare file names that are appended directly to Application1.ActiveMILImagesPath when loading,
    ''' once at startup for the simple image and again in step 5 for the complete one.
    ''' </summary>
    Const SIMPLE_IMAGE_FILE_SOURCE As String = "SingleModel.mim"
    Const COMPLETE_IMAGE_FILE_SOURCE As String = "Hook.tif"

    ''' <summary>
    ''' Short aliases for ActiveMIL enumeration members, so the Draw, ClearOverlay and
    ''' PositionFromResult calls below stay readable; each alias has exactly the value of the member
    ''' it names.
    ''' </summary>
    Const MIL_METROLOGY_RESULTS_CONTENT_REGIONS As Matrox.ActiveMIL.Metrology.MetDrawingOperationConstants = Matrox.ActiveMIL.Metrology.MetDrawingOperationConstants.metDrawRegions
    Const MIL_METROLOGY_RESULTS_CONTENT_FEATURES As Matrox.ActiveMIL.Metrology.MetDrawingOperationConstants = Matrox.ActiveMIL.Metrology.MetDrawingOperationConstants.metDrawFeatures
    Const MIL_METROLOGY_TOLERANCE_REFERENCE_FEATURES As Matrox.ActiveMIL.Metrology.MetToleranceDrawingOperationConstants = Matrox.ActiveMIL.Metrology.MetToleranceDrawingOperationConstants.metDrawToleranceReferenceFeatures
    Const MIL_METROLOGY_TOLERANCE_PASS As Matrox.ActiveMIL.Metrology.MetToleranceStatusConstants = Matrox.ActiveMIL.Metrology.MetToleranceStatusConstants.metTolerancePass
    Const MIL_METROLOGY_POSITION_FROM_RESULT_NONE As Matrox.ActiveMIL.Metrology.MetPositionFromResultOptionConstants = Matrox.ActiveMIL.Metrology.MetPositionFromResultOptionConstants.metPositionFromResultNone
    Const MIL_MOD_DRAW_POSITION_AND_BOX As Matrox.ActiveMIL.ModelFinder.ModDrawResultsOperationConstants = Matrox.ActiveMIL.ModelFinder.ModDrawResultsOperationConstants.modDrawPositionAndBox
    Const MIL_CLEAR_OVERLAY_DEFAULT As Matrox.ActiveMIL.DispClearOverlayConstants = Matrox.ActiveMIL.DispClearOverlayConstants.M_DEFAULT
#End Region

#Region "Class members"
    ''' <summary>
    ''' Current position in the demo. It starts at 1 so that the Load handler's introduction counts
    ''' as step 1. The error paths set it to 0 and to -1 so that the next click goes down a
    ''' different route.
    ''' </summary>
    Public StepNumber As Integer = 1
#End Region

#Region "Main entry"
    ''' <summary>
    ''' Windows Forms with ActiveX controls needs a single-threaded apartment, so the entry point
    ''' carries STAThread before the message loop starts.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New frmExample)
    End Sub
#End Region

#Region "Form Locals Event Handlers"
    ''' <summary>
    ''' Prepares step 1: pins the form to the top-left corner, empties the result list, loads the
    ''' simple image and sizes the form around it before showing the introduction.
    ''' </summary>
    Private Sub MMetrology_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetDesktopLocation(0, 0)
            listResults.Items.Clear()
            ' The image must be loaded before AdjustFormFromImage is called, because that call
            ' receives the filled ImageBuffer.
            ImageBuffer.Load(Application1.ActiveMILImagesPath & SIMPLE_IMAGE_FILE_SOURCE, True)
            AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)

            lblComment.Text = "This program will measure geometric features and validate tolerance relationships between features using the Metrology control." & vbCrLf & "Click <Next> or press <Enter> to continue."
        Catch anExc As System.Exception
            ' On any load failure the message tells the user that the next click ends the program,
            ' and StepNumber is reset to 0 so that this click leaves the normal step sequence.
            MessageBox.Show(anExc.Message & vbCrLf & vbCrLf & "Click <Next> or press <Enter> to end. ", anExc.Source)
            StepNumber = 0
        End Try
    End Sub
    ''' <summary>
    ''' Single driver for the whole demo. AdjustStepNumber runs first, so the Select sees the
    ''' already-updated StepNumber. Each case disables cmdNext while it works, and then re-enables
    ''' and focuses it so that pressing Enter triggers the next step.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        AdjustStepNumber(Me)
        Select Case StepNumber
            Case 2
                'Step 2: Calculate perpendicularity with the MMetrology control (1)
                cmdNext.Enabled = False
                ' Calculate fills MetrologySimple.Results. Steps 3 and 4 only read these results
                ' and never recalculate, so this call must come first.
                MetrologySimple.Calculate()

                GraphicContext.ForegroundColor = System.Drawing.Color.Blue
                ' No overlay clear is done here, so the blue regions are drawn over the freshly
                ' loaded image as it is.
                MetrologySimple.Results.Draw(GraphicContext, MIL_METROLOGY_RESULTS_CONTENT_REGIONS)

                lblComment.Text = "Here's a drawing of the regions used to calculate measured features:" & vbCrLf & "- two measured circles" & vbCrLf & "- one measured segment" & vbCrLf & "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 3
                'Step 3: Calculate perpendicularity with the MMetrology control (2)
                cmdNext.Enabled = False
                ' The list is emptied first so that the fixed indices 0–3 used below address the
                ' rows just added.
                listResults.Items.Clear()
                Display.ClearOverlay(MIL_CLEAR_OVERLAY_DEFAULT)

                GraphicContext.ForegroundColor = System.Drawing.Color.Magenta
                MetrologySimple.Results.Draw(GraphicContext, MIL_METROLOGY_RESULTS_CONTENT_FEATURES)
                ' Feature and sub-item collections are indexed from 1 here. Which index holds
                ' which circle or segment depends on how MetrologySimple's feature list is
                ' configured, not on anything in this form.
                Dim circle1Radius As Double = MetrologySimple.Results.Features(1).Circles(1).Radius()
                Dim circle2Radius As Double = MetrologySimple.Results.Features(2).Circles(1).Radius()
                Dim segment1Length As Double = MetrologySimple.Results.Features(5).Segments(1).Length()
                Dim segment2Length As Double = MetrologySimple.Results.Features(6).Segments(1).Length()

                listResults.Items.Add("First Measured Circle:")
                listResults.Items(0).SubItems.Add("Radius")
                ' The value is rounded to two decimals before Str formats it. Math.Round rounds
                ' halves to the even digit, so 2.125 becomes 2.12, and Str then prints it with a
                ' leading space as " 2.12".
                listResults.Items(0).SubItems.Add(Str(Math.Round(circle1Radius, 2)))

                listResults.Items.Add("Second Measured Circle:")
                listResults.Items(1).SubItems.Add("Radius")
                listResults.Items(1).SubItems.Add(Str(Math.Round(circle2Radius, 2)))

                listResults.Items.Add("Measured Segment:")
                listResults.Items(2).SubItems.Add("Length")
                listResults.Items(2).SubItems.Add(Str(Math.Round(segment1Length, 2)))

                listResults.Items.Add("Constructed Segment:")
                listResults.Items(3).SubItems.Add("Length")
                listResults.Items(3).SubItems.Add(Str(Math.Round(segment2Length, 2)))

                lblComment.Text = "Here's a drawing of the calculated features." & vbCrLf & "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 4
                'Step 4: Validate tolerances with the MMetrology control
                cmdNext.Enabled = False
                listResults.Items.Clear()

                ' The overlay is not cleared in this step, so the tolerance drawing at the end
                ' sits on top of the magenta features from step 3.
                Dim resultStatus As Matrox.ActiveMIL.Metrology.MetToleranceStatusConstants
                Dim resultValue As Double
                Dim resultString As String

                'get perpendicularity tolerance result
                resultStatus = MetrologySimple.Results.Tolerances(1).ToleranceStatus
                resultValue = MetrologySimple.Results.Tolerances(1).Value

                ' The foreground colour picked here (lime for pass, red for anything else) is the
                ' one used by the tolerance Draw further down.
                If (resultStatus = MIL_METROLOGY_TOLERANCE_PASS) Then
                    GraphicContext.ForegroundColor = System.Drawing.Color.Lime
                    resultString = "Passed"
                Else
                    GraphicContext.ForegroundColor = System.Drawing.Color.Red
                    resultString = "Failed"
                End If

                'set perpendicularity tolerance result
                listResults.Items.Add("Perpendicularity Tolerance:")
                listResults.Items(0).SubItems.Add("Status")
                listResults.Items(0).SubItems.Add(resultString)

                listResults.Items.Add("Perpendicularity Tolerance:")
                listResults.Items(1).SubItems.Add("Value")
                listResults.Items(1).SubItems.Add(Str(Math.Round(resultValue, 2)))

                'Draw tolerances
                lblComment.Text = _
                    "The tolerances have been drawn on the overlay." _
                    & vbCrLf & "Click <Next> or press <Enter> to continue."
                ' Draws only the reference features of the first tolerance, in the colour chosen
                ' by the pass or fail test above.
                MetrologySimple.Results.Tolerances(1).Draw(GraphicContext, MIL_METROLOGY_TOLERANCE_REFERENCE_FEATURES)
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 5
                'Step 5: Setup ModelFinder and Metrology on a complex image
                cmdNext.Enabled = False
                listResults.Items.Clear()
                Display.ClearOverlay(MIL_CLEAR_OVERLAY_DEFAULT)
                'Load more complex image and calibrate it
                ImageBuffer.Load(Application1.ActiveMILImagesPath & COMPLETE_IMAGE_FILE_SOURCE, True)
                AdjustFormFromImage(Me, ImageBuffer, "", 1.0, 1.0)
                ' The calibration name is attached to the image here. Step 9 gives the model the
                ' same name before searching, so this step must run before step 9.
                ImageBuffer.CalibrationName = "Calibration"

                lblComment.Text = _
                    "This part of the program will measure geometric features and " _
                    & "validate tolerance relationships between features on a more complex image using the Metrology, ModelFinder and Calibration Controls." _
                    & vbCrLf & "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 6
                'Step 6: Calculate perpendicularity with the MMetrologyComplete control (1)
                cmdNext.Enabled = False
                ' Fills MetrologyComplete.Results for the unmoved feature layout. Steps 7 and 8
                ' read these results without recalculating.
                MetrologyComplete.Calculate()
                GraphicContext.ForegroundColor = System.Drawing.Color.Blue
                MetrologyComplete.Results.Draw(GraphicContext, MIL_METROLOGY_RESULTS_CONTENT_REGIONS)
                lblComment.Text = _
                    "Here's a drawing of the regions used to calculate measured features:" _
                    & vbCrLf & "- two measured circle and segment features" _
                    & vbCrLf & "- two measured point features" _
                    & vbCrLf & "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 7
                'Step 7: Calculate measured features with the MMetrologyComplete control (2)
                cmdNext.Enabled = False
                listResults.Items.Clear()
                Display.ClearOverlay(MIL_CLEAR_OVERLAY_DEFAULT)
                GraphicContext.ForegroundColor = System.Drawing.Color.Magenta
                ' The overlay is cleared just before this, so only the magenta calculated features
                ' remain, without the blue regions from step 6.
                MetrologyComplete.Results.Draw(GraphicContext, MIL_METROLOGY_RESULTS_CONTENT_FEATURES)

                'get perpendicularity constructed features result
                Dim circle1Radius As Double = MetrologyComplete.Results.Features(1).Circles(1).Radius()
                Dim circle2Radius As Double = MetrologyComplete.Results.Features(2).Circles(1).Radius()
                Dim segment1Length As Double = MetrologyComplete.Results.Features(3).Segments(1).Length()
                Dim segment2Length As Double = MetrologyComplete.Results.Features(4).Segments(1).Length()
                ' Both listed points come from the one feature at index 5, as its first and second
                ' point, rather than from two separate features.
                Dim point1X As Double = MetrologyComplete.Results.Features(5).Points(1).X()
                Dim point1Y As Double = MetrologyComplete.Results.Features(5).Points(1).Y()
                Dim point2X As Double = MetrologyComplete.Results.Features(5).Points(2).X()
                Dim point2Y As Double = MetrologyComplete.Results.Features(5).Points(2).Y()

                'set perpendicularity constructed features result
                listResults.Items.Add("First Measured Circle:")
                listResults.Items(0).SubItems.Add("Radius")
                listResults.Items(0).SubItems.Add(Str(Math.Round(circle1Radius, 2)))

                listResults.Items.Add("Second Measured Circle:")
                listResults.Items(1).SubItems.Add("Radius")
                listResults.Items(1).SubItems.Add(Str(Math.Round(circle2Radius, 2)))

                listResults.Items.Add("First Measured Segment:")
                listResults.Items(2).SubItems.Add("Length")
                listResults.Items(2).SubItems.Add(Str(Math.Round(segment1Length, 2)))

                listResults.Items.Add("Second Measured Segment:")
                listResults.Items(3).SubItems.Add("Length")
                listResults.Items(3).SubItems.Add(Str(Math.Round(segment2Length, 2)))

                listResults.Items.Add("First Measured Point:")
                listResults.Items(4).SubItems.Add("Position")
                listResults.Items(4).SubItems.Add(Str(Math.Round(point1X, 2)) & ", " & Str(Math.Round(point1Y, 2)))

                listResults.Items.Add("Second Measured Point:")
                listResults.Items(5).SubItems.Add("Position")
                listResults.Items(5).SubItems.Add(Str(Math.Round(point2X, 2)) & ", " & Str(Math.Round(point2Y, 2)))

                lblComment.Text = "Here's a drawing of the calculated features." & vbCrLf & "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 8
                'Step 8: Validate tolerances with the MMetrologyComplete control
                cmdNext.Enabled = False
                listResults.Items.Clear()
                Dim nResult As Integer
                ' Walks every tolerance result from 1 to Count. Each pass adds two rows, a Status
                ' row and a Value row, so tolerance n ends up at rows 2n-2 and 2n-1.
                For nResult = 1 To MetrologyComplete.Results.Tolerances.Count()

                    Dim resultStatus As Matrox.ActiveMIL.Metrology.MetToleranceStatusConstants
                    Dim resultValue As Double
                    Dim resultString As String
                    Dim toleranceString As String
                    Dim measureListItem As ListViewItem

                    toleranceString = MetrologyComplete.Tolerances(nResult).ToleranceType.ToString
                    ' Drops the first three characters of the enumeration member name. For
                    ' example, a member named "metPerpendicularity" would give "Perpendicularity
                    ' Tolerance:" after the suffix is added. This relies on the name having at
                    ' least three characters.
                    toleranceString = toleranceString.Remove(0, 3) ' remove the enumeration prefix
                    toleranceString += " Tolerance:"

                    resultStatus = MetrologyComplete.Results.Tolerances(nResult).ToleranceStatus
                    resultValue = MetrologyComplete.Results.Tolerances(nResult).Value

                    If (resultStatus = MIL_METROLOGY_TOLERANCE_PASS) Then
                        GraphicContext.ForegroundColor = System.Drawing.Color.Lime
                        resultString = "Passed"
                    Else
                        GraphicContext.ForegroundColor = System.Drawing.Color.Red
                        resultString = "Failed"
                    End If

                    'set tolerance result
                    measureListItem = listResults.Items.Add(toleranceString)
                    listResults.Items(measureListItem.Index).SubItems.Add("Status")
                    listResults.Items(measureListItem.Index).SubItems.Add(resultString)
                    measureListItem = listResults.Items.Add(toleranceString)
                    listResults.Items(measureListItem.Index).SubItems.Add("Value")
                    listResults.Items(measureListItem.Index).SubItems.Add(Str(Math.Round(resultValue, 2)))


                Next
                'Draw tolerance result
                lblComment.Text = _
                    "The tolerances have been drawn on the overlay." _
                    & vbCrLf & "Click <Next> or press <Enter> to continue."
                ' The whole tolerance collection is drawn in one call after the loop, rather than
                ' one tolerance per iteration.
                MetrologyComplete.Results.Tolerances.Draw(GraphicContext, MIL_METROLOGY_TOLERANCE_REFERENCE_FEATURES)
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 9
                'Step 9: Find active image model
                cmdNext.Enabled = False
                listResults.Items.Clear()
                Display.ClearOverlay(MIL_CLEAR_OVERLAY_DEFAULT)
                ' The model is given the same calibration name that step 5 set on the image, so
                ' the model and the image share a calibration before Preprocess and Find run.
                ModelFinder.Models(1).CalibrationName = "Calibration"
                ModelFinder.Preprocess()
                ModelFinder.Find()
                ' Exactly one occurrence is treated as success. Zero occurrences, or more than
                ' one, both take the failure branch.
                If (ModelFinder.Results.Count() = 1) Then
                    GraphicContext.ForegroundColor = System.Drawing.Color.Lime
                    ModelFinder.Results.Draw(GraphicContext, MIL_MOD_DRAW_POSITION_AND_BOX)
                    lblComment.Text = _
                        "An image model has been defined and found using the ModelFinder control." _
                        & vbCrLf & "Click <Next> or press <Enter> to continue."
                Else
                    ' With StepNumber at -1, the next click runs AdjustStepNumber on that value,
                    ' and if the result is not one of steps 2–13, Case Else closes the form. Steps
                    ' 10–12, which depend on a found occurrence, are therefore not reached through
                    ' the usual path.
                    StepNumber = -1
                    lblComment.Text = _
                        "An image model has been defined but no occurrence " _
                        & "was found using the ModelFinder control." _
                        & vbCrLf & "Click <Next> or press <Enter> to continue."
                End If
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 10
                'Step 10: Calculate perpendicularity with the MMetrologyComplete control (1)
                cmdNext.Enabled = False
                Display.ClearOverlay(MIL_CLEAR_OVERLAY_DEFAULT)

                ' Places MetrologyComplete's global frame at occurrence 1 of the ModelFinder
                ' results, so the measurement regions follow the part where it was found. This
                ' needs the single occurrence from step 9.
                MetrologyComplete.Features.GlobalFrame.Position.PositionFromResult(ModelFinder, 1, MIL_METROLOGY_POSITION_FROM_RESULT_NONE)
                ' The results are recalculated after repositioning, and steps 11 and 12 read these
                ' new results rather than the ones from step 6.
                MetrologyComplete.Calculate()
                GraphicContext.ForegroundColor = System.Drawing.Color.Blue
                MetrologyComplete.Results.Draw(GraphicContext, MIL_METROLOGY_RESULTS_CONTENT_REGIONS)

                lblComment.Text = _
                    "Here's a drawing of the regions used to calculate measured features:" _
                    & vbCrLf & "- two measured circle and segment features" _
                    & vbCrLf & "- two measured point features" _
                    & vbCrLf & "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 11
                'Step 11: Calculate measured features with the MMetrologyComplete control (2)
                cmdNext.Enabled = False
                listResults.Items.Clear()
                Display.ClearOverlay(MIL_CLEAR_OVERLAY_DEFAULT)
                GraphicContext.ForegroundColor = System.Drawing.Color.Magenta
                MetrologyComplete.Results.Draw(GraphicContext, MIL_METROLOGY_RESULTS_CONTENT_FEATURES)

                'get perpendicularity constructed features result
                Dim circle1Radius As Double = MetrologyComplete.Results.Features(1).Circles(1).Radius()
                Dim circle2Radius As Double = MetrologyComplete.Results.Features(2).Circles(1).Radius()
                Dim segment1Length As Double = MetrologyComplete.Results.Features(3).Segments(1).Length()
                Dim segment2Length As Double = MetrologyComplete.Results.Features(4).Segments(1).Length()
                Dim point1X As Double = MetrologyComplete.Results.Features(5).Points(1).X()
                Dim point1Y As Double = MetrologyComplete.Results.Features(5).Points(1).Y()
                Dim point2X As Double = MetrologyComplete.Results.Features(5).Points(2).X()
                Dim point2Y As Double = MetrologyComplete.Results.Features(5).Points(2).Y()

                'set perpendicularity constructed features result
                listResults.Items.Add("First Measured Circle:")
                listResults.Items(0).SubItems.Add("Radius")
                listResults.Items(0).SubItems.Add(Str(Math.Round(circle1Radius, 2)))

                listResults.Items.Add("Second Measured Circle:")
                listResults.Items(1).SubItems.Add("Radius")
                listResults.Items(1).SubItems.Add(Str(Math.Round(circle2Radius, 2)))

                listResults.Items.Add("First Measured Segment:")
                listResults.Items(2).SubItems.Add("Length")
                listResults.Items(2).SubItems.Add(Str(Math.Round(segment1Length, 2)))

                listResults.Items.Add("Second Measured Segment:")
                listResults.Items(3).SubItems.Add("Length")
                listResults.Items(3).SubItems.Add(Str(Math.Round(segment2Length, 2)))

                listResults.Items.Add("First Measured Point:")
                listResults.Items(4).SubItems.Add("Position")
                listResults.Items(4).SubItems.Add(Str(Math.Round(point1X, 2)) & ", " & Str(Math.Round(point1Y, 2)))

                listResults.Items.Add("Second Measured Point:")
                listResults.Items(5).SubItems.Add("Position")
                listResults.Items(5).SubItems.Add(Str(Math.Round(point2X, 2)) & ", " & Str(Math.Round(point2Y, 2)))

                lblComment.Text = _
                    "Here's a drawing of the calculated features." _
                    & vbCrLf & "Click <Next> or press <Enter> to continue."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 12
                'Step 12: Validate tolerances with the MMetrologyComplete control
                cmdNext.Enabled = False
                listResults.Items.Clear()
                Dim nResult As Integer

                ' Same two-rows-per-tolerance loop as step 8, now run over the results obtained
                ' after repositioning in step 10.
                For nResult = 1 To MetrologyComplete.Results.Tolerances.Count()

                    Dim resultStatus As Matrox.ActiveMIL.Metrology.MetToleranceStatusConstants
                    Dim resultValue As Double
                    Dim resultString As String
                    Dim toleranceString As String
                    Dim measureListItem As ListViewItem

                    toleranceString = MetrologyComplete.Tolerances(nResult).ToleranceType.ToString
                    toleranceString = toleranceString.Remove(0, 3) ' remove the enumeration prefix
                    toleranceString += " Tolerance:"

                    resultStatus = MetrologyComplete.Results.Tolerances(nResult).ToleranceStatus
                    resultValue = MetrologyComplete.Results.Tolerances(nResult).Value

                    If (resultStatus = MIL_METROLOGY_TOLERANCE_PASS) Then
                        GraphicContext.ForegroundColor = System.Drawing.Color.Lime
                        resultString = "Passed"
                    Else
                        GraphicContext.ForegroundColor = System.Drawing.Color.Red
                        resultString = "Failed"
                    End If

                    'set tolerance result
                    measureListItem = listResults.Items.Add(toleranceString)
                    listResults.Items(measureListItem.Index).SubItems.Add("Status")
                    listResults.Items(measureListItem.Index).SubItems.Add(resultString)
                    measureListItem = listResults.Items.Add(toleranceString)
                    listResults.Items(measureListItem.Index).SubItems.Add("Value")
                    listResults.Items(measureListItem.Index).SubItems.Add(Str(Math.Round(resultValue, 2)))


                Next
                'Draw tolerance result
                lblComment.Text = _
                    "The tolerances have been drawn on the overlay." _
                    & vbCrLf & "Click <Next> or press <Enter> to Continue."
                MetrologyComplete.Results.Tolerances.Draw(GraphicContext, MIL_METROLOGY_TOLERANCE_REFERENCE_FEATURES)
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case 13
                'Step 13: End of example
                cmdNext.Enabled = False
                ' Clears both the result list and the overlay, so that only the image is left
                ' before the program ends.
                listResults.Items.Clear()
                Display.ClearOverlay(MIL_CLEAR_OVERLAY_DEFAULT)
                lblComment.Text = "Click <Next> or press <Enter> to end."
                cmdNext.Enabled = True
                cmdNext.Focus()

            Case Else
                ' Reached for any StepNumber outside 2–13, including the values left by the error
                ' paths. It closes the form, which ends the message loop started in Main.
                Me.Close()

        End Select

    End Sub
#End Region

End Class
