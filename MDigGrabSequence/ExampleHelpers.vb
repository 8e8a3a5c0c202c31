''' <summary>
''' Resizes the example form, its display control and, for digitizer sources, the image buffer to
''' fit a digitizer, an image file or a histogram list, then lays out the comment label and buttons.
''' The digitizer and image helpers size the display first, then call
''' AdjustCommentTextAndNextButton, then SetFormSize, which reads the display size and the moved
''' Next button. The histogram helper works out the form size inline so that it can include the list
''' box. A buffer is freed before its size changes and reallocated only if it was allocated on
''' entry.
''' </summary>
Module ExampleHelpers

   ' **************************************************************************
   ' This Sub increments the step number and updates the step label.
   ' **************************************************************************
   Friend Sub AdjustStepNumber(ByVal Example As frmExample)

      ' The step counter lives on the form, so each call advances it: a StepNumber of 2 becomes
      ' "Step 3:".
      Example.StepNumber = Example.StepNumber + 1
      Example.lblStep.Text = "Step " & Example.StepNumber & ":"

   End Sub


   ' **************************************************************************
   ' This Sub use some constant to set the Form size and the Display size
   ' from the Digitizer.
   ' **************************************************************************
   Friend Sub AdjustFormFromDigScale(ByVal Example As frmExample, ByVal Digitizer As AxMatrox.ActiveMIL.AxMDigitizer, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage)

      ' Remembers the allocation state so that a buffer that was not allocated stays unallocated
      ' and only takes the new size.
      Dim WasAllocated As Boolean = False
      ' The display is sized to digitizer size times scale, so a SizeX of 640 with a ScaleX of 0.5
      ' gives 320.
      Example.Display.Width = (Digitizer.SizeX * Digitizer.ScaleX)
      Example.Display.Height = (Digitizer.SizeY * Digitizer.ScaleY)
      If (ImageBuffer.IsAllocated) Then
         WasAllocated = True
         ' The buffer is always unallocated when its size and band count are set below.
         ImageBuffer.Free()
      End If
      ImageBuffer.SizeX = (Digitizer.SizeX * Digitizer.ScaleX)
      ImageBuffer.SizeY = (Digitizer.SizeY * Digitizer.ScaleY)
      ' The band count follows the digitizer here, while AdjustFormFromDigSize leaves the buffer's
      ' bands unchanged.
      ImageBuffer.NumberOfBands = Digitizer.NumberOfBands
      If (WasAllocated) Then ImageBuffer.Allocate()

      ' The buttons move before SetFormSize runs, because SetFormSize reads the Next button's new
      ' right edge.
      AdjustCommentTextAndNextButton(Example)
      SetFormSize(Example)

   End Sub


   ' **************************************************************************
   ' This Sub use some constant to set the Form size and the Display size
   ' from the Digitizer.
   ' **************************************************************************
   Friend Sub AdjustFormFromDigSize(ByVal Example As frmExample, ByVal Digitizer As AxMatrox.ActiveMIL.AxMDigitizer, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage)

      Dim WasAllocated As Boolean = False
      Example.Display.Width = Digitizer.SizeX
      Example.Display.Height = Digitizer.SizeY
      If (ImageBuffer.IsAllocated) Then
         WasAllocated = True
         ImageBuffer.Free()
      End If
      ' Unlike AdjustFormFromDigScale, the buffer takes the unscaled digitizer size.
      ImageBuffer.SizeX = Digitizer.SizeX
      ImageBuffer.SizeY = Digitizer.SizeY
      If (WasAllocated) Then ImageBuffer.Allocate()

      AdjustCommentTextAndNextButton(Example)
      SetFormSize(Example)

   End Sub


   ' **************************************************************************
   ' This Sub use some constant to set the Form size from the histogram list.
   ' **************************************************************************
   Friend Sub AdjustFormFromHistogram(ByVal Example As frmExample, ByVal lstHistogram As System.Windows.Forms.ListBox, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage, ByVal filename As String)

      'Set the size of the form from the graphic and the contents.
      With Example
         ' The size is read from the file through FileInquire rather than from the buffer.
         .Display.Width = ImageBuffer.FileInquire(filename, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_X)
         .Display.Height = ImageBuffer.FileInquire(filename, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_Y)
         ' A display 512 wide beside a list 100 wide at Left 8 needs 512 + 100 + 16 = 628.
         Dim widthToTestDisplay As Long = .Display.Width + lstHistogram.Width + 2 * lstHistogram.Left
         Dim widthToTestControls As Long = .cmdNext.Left + .cmdNext.Width + .lblStep.Left
         If widthToTestControls > widthToTestDisplay Then
            ' The form takes the wider need plus 8, so with controls needing 600 and the display
            ' needing 628 the form is 636 wide.
            .Width = widthToTestControls + 8
         Else
            .Width = widthToTestDisplay + 8
         End If
         ' The height follows whichever is taller; when the display is taller, the list is
         ' stretched to the display's height.
         If .Display.Height < lstHistogram.Height Then
            .Height = .Display.Top + lstHistogram.Height + .lblStep.Left + 34
         Else
            .Height = .Display.Top + .Display.Height + .lblStep.Left + 34
            lstHistogram.Height = .Display.Height
         End If
         ' The form size above is final, because this helper does not call SetFormSize.
         AdjustCommentTextAndNextButton(Example)
      End With

   End Sub

   ' **************************************************************************
   ' This Sub use some constant to set the Form size.
   ' **************************************************************************
   Friend Sub AdjustFormFromImage(ByVal Example As frmExample, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage, Optional ByVal FileName As String = "", Optional ByVal XFactor As Double = 1, Optional ByVal YFactor As Double = 1)

      With Example
         ' An empty name means the buffer's own current size is used.
         If (FileName <> "") Then
            .Display.Width = ImageBuffer.FileInquire(FileName, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_X)
            .Display.Height = ImageBuffer.FileInquire(FileName, Matrox.ActiveMIL.ImParameterConstants.M_SIZE_Y)
         Else
            .Display.Width = ImageBuffer.SizeX
            .Display.Height = ImageBuffer.SizeY
         End If
         ' The factors scale only the display: 512 with an XFactor of 2 gives 1024, and the buffer
         ' is not changed.
         .Display.Width *= XFactor
         .Display.Height *= YFactor

         AdjustCommentTextAndNextButton(Example)
      End With
      SetFormSize(Example)

   End Sub


   ' **************************************************************************
   ' This Sub use some constant to set the Form size.
   ' **************************************************************************
   Private Sub SetFormSize(ByVal Example As frmExample)

      With Example
         ' The display's left margin is repeated on its right.
         Dim formRightSide As Long = .Display.Width + 2 * (.Display.Left)
         Dim cmdNextRightSide As Long = .cmdNext.Left + .cmdNext.Width + .lblStep.Left
         If (cmdNextRightSide > formRightSide) Then
            .Width = cmdNextRightSide + 8
         Else
            .Width = formRightSide + 8
         End If
         ' The display's bottom, plus a margin equal to lblStep.Left, plus a fixed 34.
         .Height = .Display.Top + .Display.Height + .lblStep.Left + 34
      End With

   End Sub


   ' **************************************************************************
   ' This Sub move the text comment box to fit all the comment.
   ' **************************************************************************
   Private Sub AdjustCommentTextAndNextButton(ByVal Example As frmExample)

      ' move the text comment box to fit all the comment.
      With Example
         ' Displays narrower than 480 keep the designed layout.
         If .Display.Width >= 480 Then
            ' Records the gap between the label and the Next button so it can be kept.
            Dim Diff As Integer = .cmdNext.Left - .lblComment.Right
            .cmdNext.Left = .Display.Right - .cmdNext.Width
            .cmdReplay.Left = .cmdNext.Left
            ' With a gap of 10, a label Left of 8 and a Next Left of 600, the label becomes 582
            ' wide.
            .lblComment.Width = .cmdNext.Left - Diff - .lblComment.Left
            .SequenceFormatBox.Left = .lblComment.Left
            ' The format box spans from the label's left edge to the Next button's right edge.
            .SequenceFormatBox.Width = .cmdNext.Right - .SequenceFormatBox.Left
         End If
      End With

   End Sub

End Module
