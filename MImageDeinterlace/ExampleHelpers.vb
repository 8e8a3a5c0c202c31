Friend Module ExampleHelpers

    '**************************************************************************************
    ' Function Name  : AdjustStepNumber.
    '--------------------------------------------------------------------------------------
    ' Inputs         : frmExample Example, Main Example Form
    '--------------------------------------------------------------------------------------
    ' Outputs        : None.
    '--------------------------------------------------------------------------------------
    ' Function       : This function will incremente frmExample.StepNumber and adjust the 
    '                : label frmExample.lblStep. according to the new value.
    '--------------------------------------------------------------------------------------
    ' Revision       : 1.0
    '
    '**************************************************************************************
    Public Sub AdjustStepNumber(ByVal Example As frmExample)
        With Example
            ' The label always shows the incremented value, so a StepNumber of 2 becomes "Step
            ' 3:".
            .StepNumber = .StepNumber + 1
            .lblStep.Text = "Step " & .StepNumber & ":"
        End With
    End Sub

    '**************************************************************************************
    ' Function Name  : AdjustFormFromDigScale.
    '--------------------------------------------------------------------------------------
    ' Inputs         : frmExample Example, The main :example form.
    '                : AxMDigitizer Digitizer, The digitizer.
    '                : AxMImage ImageBuffer, The example image.
    '--------------------------------------------------------------------------------------
    ' Outputs        : None.
    '--------------------------------------------------------------------------------------
    ' Function       : This function will resize the image object and the form to fit the 
    '                : scaled grabbed image.
    '--------------------------------------------------------------------------------------
    ' Revision       : 1.0
    '
    '**************************************************************************************
    Public Sub AdjustFormFromDigScale(ByVal Example As frmExample, ByVal Digitizer As AxMatrox.ActiveMIL.AxMDigitizer, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage)
        Dim WasAllocated As Boolean = False
        ' Display size is the digitizer size times its scale factor. For example, SizeX 640 with
        ' ScaleX 0.5 gives a width of 320.
        Example.Display.Width = Digitizer.SizeX * Digitizer.ScaleX
        Example.Display.Height = Digitizer.SizeY * Digitizer.ScaleY

        ' Resize the buffers to the grabber size.
        If (ImageBuffer.IsAllocated = True) Then
            ' Size and band count are changed only while the buffer is freed. It is reallocated
            ' afterwards only if it was allocated on entry, so an unallocated buffer stays
            ' unallocated.
            WasAllocated = True
            ImageBuffer.Free()
        End If

        ImageBuffer.SizeX = Digitizer.SizeX * Digitizer.ScaleX
        ImageBuffer.SizeY = Digitizer.SizeY * Digitizer.ScaleY
        ImageBuffer.NumberOfBands = Digitizer.NumberOfBands

        If (WasAllocated = True) Then
            ImageBuffer.Allocate()
        End If

        SetFormSize(Example)
    End Sub

    '**************************************************************************************
    ' Function Name  : AdjustFormFromDigSize.
    '--------------------------------------------------------------------------------------
    ' Inputs         : frmExample Example, The main example form.
    '                : AxMDigitizer Digitizer, The digitizer.
    '                : AxMImage ImageBuffer, The example image.
    '--------------------------------------------------------------------------------------
    ' Outputs        : None.
    '--------------------------------------------------------------------------------------
    ' Function       : This function scale and position the different object of the example 
    '                : form and change the example image size to the digitizer size to be 
    '                : able to display the grabbed image.
    '--------------------------------------------------------------------------------------
    ' Revision       : 1.0
    '
    '**************************************************************************************
    Public Sub AdjustFormFromDigSize(ByVal Example As frmExample, ByVal Digitizer As AxMatrox.ActiveMIL.AxMDigitizer, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage)

        Dim WidthDif As Integer
        Dim WasAllocated As Boolean = False
        Example.Display.Width = Digitizer.SizeX
        Example.Display.Height = Digitizer.SizeY

        'Adjust cmdNext.
        If (Example.Display.Width >= 480) Then
            ' This keeps the gap between lblComment and cmdNext. The button moves flush with the
            ' display's right edge and the label stretches to fill up to the gap. Below a width of
            ' 480 the layout is left as it is.
            WidthDif = Example.cmdNext.Left - Example.lblComment.Right
            Example.cmdNext.Left = Example.Display.Right - Example.cmdNext.Width
            Example.lblComment.Width = Example.cmdNext.Left - WidthDif - Example.lblComment.Left
        End If

        If (ImageBuffer.IsAllocated = True) Then
            WasAllocated = True
            ImageBuffer.Free()
        End If

        ImageBuffer.Format = 0
        ImageBuffer.NumberOfBands = Digitizer.NumberOfBands
        ImageBuffer.SizeX = Digitizer.SizeX
        ImageBuffer.SizeY = Digitizer.SizeY
        ' This is set while the buffer is freed, together with its new size and band count.
        ImageBuffer.CanGrab = True

        If (WasAllocated = True) Then
            ImageBuffer.Allocate()
        End If

        ' SetFormSize must run after the display is resized because it reads the display's width
        ' and height.
        SetFormSize(Example)
    End Sub

    '**************************************************************************************
    ' Function Name  : AdjustFormFromImage.
    '--------------------------------------------------------------------------------------
    ' Inputs         : frmExample Example, The main example form.
    '                : AxMImage ImageBuffer, The image set in the image viewer.
    '                : String FileName, The optional image file.
    '--------------------------------------------------------------------------------------
    ' Outputs        : None.
    '--------------------------------------------------------------------------------------
    ' Function       : This function will set image viewer to ideal size its contain and 
    '                : adjusing form size
    '--------------------------------------------------------------------------------------
    ' Revision       : 1.0
    '
    '**************************************************************************************
    Public Sub AdjustFormFromImage(ByVal Example As frmExample, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage, Optional ByVal FileName As String = "", Optional ByVal XFactor As Double = 1.0, Optional ByVal YFactor As Double = 1.0)

        Dim WidthDif As Integer
        With Example
            'Adjust Image Display Size.'
            If (FileName <> "") Then
                .Display.Width = ImageBuffer.FileInquire(FileName, Matrox.ActiveMIL.ImParameterConstants.imSizeX)
                .Display.Height = ImageBuffer.FileInquire(FileName, Matrox.ActiveMIL.ImParameterConstants.imSizeY)
            Else
                .Display.Width = ImageBuffer.SizeX
                .Display.Height = ImageBuffer.SizeY
            End If

            ' Convert.ToInt32 rounds halves to the nearest even number. For example, 641 * 0.5 =
            ' 320.5 becomes 320.
            .Display.Width = Convert.ToInt32(.Display.Width * XFactor)
            .Display.Height = Convert.ToInt32(.Display.Height * YFactor)
            'Adjust cmdNext.
            If (.Display.Width >= 480) Then
                WidthDif = .cmdNext.Left - .lblComment.Right
                .cmdNext.Left = .Display.Right - .cmdNext.Width
                .lblComment.Width = .cmdNext.Left - WidthDif - .lblComment.Left
            End If
        End With

        SetFormSize(Example)
    End Sub

    '**************************************************************************************
    ' Function Name  : AdjustFormFromHistogram.
    '--------------------------------------------------------------------------------------
    ' Inputs         : frmExample Example, The main example form.
    '                : ListBox lstHistogram, The histogram listbox.
    '                : AxMImage ImageBuffer, The example image.
    '                : String FileName, The image filename.
    '--------------------------------------------------------------------------------------
    ' Outputs        : None.
    '--------------------------------------------------------------------------------------
    ' Function       : This function will adjust the form to fit the associated histogram 
    '                : and the example image
    '--------------------------------------------------------------------------------------
    ' Revision       : 1.0
    '
    '**************************************************************************************
    Public Sub AdjustFormFromHistogram(ByVal Example As frmExample, ByVal lstHistogram As System.Windows.Forms.ListBox, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage, ByVal filename As String)

        Dim DisplayRightWidth As Integer
        Dim ButtonNextWidth As Integer

        With Example

            ' Resize the display control.
            .Display.Width = ImageBuffer.FileInquire(filename, Matrox.ActiveMIL.ImParameterConstants.imSizeX)
            .Display.Height = ImageBuffer.FileInquire(filename, Matrox.ActiveMIL.ImParameterConstants.imSizeY)

            ' Adjust the form and the histogram control to the right size.
            DisplayRightWidth = .Display.Width + lstHistogram.Width + (2 * lstHistogram.Left)
            ' This is the right edge of cmdNext plus the lblStep.Left margin. Unlike the other
            ' adjusters, cmdNext is not realigned here.
            ButtonNextWidth = (.cmdNext.Left + .cmdNext.Width) + .lblStep.Left
            If (ButtonNextWidth > DisplayRightWidth) Then
                .Width = ButtonNextWidth + 8
            Else
                .Width = DisplayRightWidth + 8
            End If

            ' The form fits the taller of the two. When the display is at least as tall, the list
            ' is stretched to match it, so the list can only grow here, never shrink.
            If (.Display.Height < lstHistogram.Height) Then
                .Height = .Display.Top + lstHistogram.Height + .lblStep.Left + 34
            Else
                .Height = .Display.Top + .Display.Height + .lblStep.Left + 34
                lstHistogram.Height = .Display.Height
            End If

        End With
    End Sub

    ' Private function to adjust the form height.
    Private Sub SetFormSize(ByVal Example As frmExample)

        Dim FormRightSide As Integer
        Dim CmdNextRightSide As Integer

        With Example
            ' The display's left offset serves as both the left and right margin. The form takes
            ' whichever is wider, the display or the cmdNext edge, plus a fixed 8.
            FormRightSide = .Display.Width + (2 * .Display.Left)
            CmdNextRightSide = .cmdNext.Left + .cmdNext.Width + .lblStep.Left
            If (CmdNextRightSide > FormRightSide) Then
                .Width = CmdNextRightSide + 8
            Else
                .Width = FormRightSide + 8
            End If

            ' lblStep.Left is reused as the bottom margin, plus a fixed 34. For example, a display
            ' top of 40, a height of 480 and a left of 8 give 562.
            .Height = .Display.Top + .Display.Height + .lblStep.Left + 34
        End With
    End Sub

End Module
