Imports System.Threading
Imports System.ComponentModel
Imports Matrox.ActiveMIL
Imports AxMatrox.ActiveMIL

'**************************************************************************************
' MIL Example: Grab record a sequence and play it back
' GRAB_RECORD_SEQUENCE
' 
' Synopsis: This example demonstrates how you can use an AVI file to record a sequence
'           in real-time.  Using an AVI file offers three main advantages: 
'           -An AVI file can be used to store your sequence for later playback.
'           -An AVI file can contain compressed images, which can reduce disk bandwidth 
'            requirements.
'           -Due to hard disk bandwidth limitations, it is possible that some AVI 
'            sequences will not be recordable by MIL.  In these situations, the AVI 
'            file must be converted to digital video tape to be recorded and replayed
'            in real-time.  Since hard disk bandwidth is not an issue with digital 
'            videotape, you may need the ability to access individual frames of the
'            AVI file on a PC for post-processing purposes. 
'
'           The sequence is recorded using the multiple buffering function.  If
'           the bandwidth of the disk array is high enough to store all the 
'           images in real-time without any loss, we proceed with the record.  
'           Even if images are missed, they can be played back.
'
' Note: This mode of operation is only required to record the sequences.  If only
'       postprocessing through MIL is required, then MIL file images should be
'       used instead.
'***************************************************************************************
Partial Public Class frmExample
    Inherits System.Windows.Forms.Form

    Public StepNumber As Integer = 1
    ''' <summary>
    ''' This is the upper limit on sequence buffers; allocation may stop sooner if memory runs out.
    ''' </summary>
    Private Const NB_IMAGE_MAX As Integer = 20
    Private Const COMPRESSION_Q_FACTOR As Long = 50
    Private Const EXAMPLE_AVI As String = "VBActiveMilSequence.avi"

    Private PlaybackThread As Thread    'thread used for the playback
    ''' <summary>
    ''' The upper bound NB_IMAGE_MAX + 1 gives 22 slots, indices 0 to 21. The allocation loop fills
    ''' at most 21 of them.
    ''' </summary>
    Private SequenceImages(NB_IMAGE_MAX + 1) As IImage  'array of images
    Private AVIHandler As IAVIFileHandler   'AVI file handler class
    ''' <summary>
    ''' Count of kept sequence images, and also the next index to fill during allocation.
    ''' </summary>
    Private MaxSequenceImage As Integer = 0
    ''' <summary>
    ''' True whenever no playback thread is meant to run. The closing handler uses it to decide
    ''' whether to join.
    ''' </summary>
    Private StopPlayback As Boolean = True
    Private MultipleBufferingInProgress As Boolean = False  'true if the multiple buffering is in progress.
    Private AverageFramePlaybackTime As Double = 0  'average frame playback time
    Private FrameRate As Double = 0 'frame rate of the sequence
    Private NbFrames As Double = 0  'number of frames recorded initially
    Private NbArchivedFrames As Integer 'number of frames archived on disk or videotape
    Private ImageCompressed(1) As IImage ' Compressed Image
    Private ImageTemp As IImage 'used to do a temporary disk to disk copy before writing to the AVI file
    Private TotalFramesReplayed As Integer = 0  'number of frames replayed.

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ImagingRuntime.Activation.Activate(Me)

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Adjust form for DigScale.
            ExampleHelpers.AdjustFormFromDigScale(Me, Digitizer, ImageBuffer)

            ' Put the form in the upper left corner of the screen.
            Me.SetDesktopLocation(0, 0)

            ' Validate the license of the current MIL examples.
            ValidateLicense()

            ' Start the grab
            Digitizer.GrabContinuous()

            ' Give intructions
            lblComment.Text = "This example will grab a sequence in real-time." & Chr(13) & Chr(10) & _
                               "Choose the sequence format." & Chr(13) & Chr(10) & _
                               "Click <Next> or press <Enter> to record the sequence."

            rbUncompressed.Checked = True
            ' Setting this raises CheckedChanged, which runs ValidateLicense again.
            checkSaveToDisk.Checked = True
            checkDrawFrameNumberAnnotations.Checked = True

            ' Put the form in the upper left corner of the screen.
            Me.SetDesktopLocation(0, 0)

            ' End the playback handling.
            AddHandler PlaybackThreadEndEvent, AddressOf OnPlaybackThreadSubEnd

        Catch ex As Exception

            MessageBox.Show(ex.Message & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Click <Next> or press <Enter> to end. ", ex.Source)

            ' End the example.
            StepNumber = 0

        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        'Adjust the step number depending on which button was clicked
        ExampleHelpers.AdjustStepNumber(Me)

        Select Case StepNumber
            Case 2 'start the sequence grab
                EnableControls(False, False, False)

                'Define image compression type
                Dim ImageCompType As ImCompressionTypeConstants

                'set the sequence compression mode
                If rbUncompressed.Checked = True Then
                    ImageCompType = ImCompressionTypeConstants.M_UNCOMPRESSED
                ElseIf rbLossyJPEG.Checked = True Then
                    ImageCompType = ImCompressionTypeConstants.M_JPEG_LOSSY
                ElseIf rbLossyJPEG2000.Checked = True Then
                    ImageCompType = ImCompressionTypeConstants.M_JPEG2000_LOSSY
                Else
                    ' Reached only if no format is checked; recording falls back to uncompressed.
                    MessageBox.Show("Invalid compression type, using uncompressed images")
                    ImageCompType = ImCompressionTypeConstants.M_UNCOMPRESSED
                End If


                'Allocate a spare image for compression
                For i As Integer = 0 To 1
                    ' Both objects are created in every mode but allocated only for lossy types.
                    ' IsAllocated on the first one tells the recording callback and playback which
                    ' path to take.
                    ImageCompressed(i) = CType(Application.CreateObject("MIL.Image", False), IImage)
                    If ImageCompType = ImCompressionTypeConstants.M_JPEG2000_LOSSY Or ImageCompType = ImCompressionTypeConstants.M_JPEG_LOSSY Then
                        ImageCompressed(i).NumberOfBands = Digitizer.NumberOfBands
                        ' Same scaled size and band count as the sequence images allocated below,
                        ' so Copy between them matches.
                        ImageCompressed(i).SizeX = CInt(Digitizer.SizeX * Digitizer.ScaleX)
                        ImageCompressed(i).SizeY = CInt(Digitizer.SizeY * Digitizer.ScaleY)
                        ImageCompressed(i).CompressionType = ImageCompType
                        ImageCompressed(i).CanDisplay = False
                        ImageCompressed(i).CanGrab = False
                        ImageCompressed(i).CanProcess = False
                        'allocate the buffer
                        ImageCompressed(i).Allocate()

                        'set the compression ratio or the quality factor
                        If ImageCompType = ImCompressionTypeConstants.M_JPEG_LOSSY Then
                            ImageCompressed(i).JPEGAlgorithm.QFactor = COMPRESSION_Q_FACTOR
                        ElseIf ImageCompType = ImCompressionTypeConstants.M_JPEG2000_LOSSY Then
                            ImageCompressed(i).JPEG2000Algorithm.QFactor(ImBandConstants.M_ALL_BANDS) = COMPRESSION_Q_FACTOR
                        End If
                    End If
                Next

                'Allocate images from the system's image buffer
                Dim AllocationOK As Boolean = True
                While AllocationOK
                    Dim AllocImage As IImage = CType(Application.CreateObject("MIL.Image", False), IImage)

                    'assign the image attributes
                    AllocImage.CanGrab = True
                    AllocImage.CanDisplay = False
                    AllocImage.CanProcess = False
                    AllocImage.NumberOfBands = Digitizer.NumberOfBands
                    AllocImage.SizeX = CInt(Digitizer.SizeX * Digitizer.ScaleX)
                    AllocImage.SizeY = CInt(Digitizer.SizeY * Digitizer.ScaleY)

                    'On non-PCI systems and on 1394 cameras, allocate the image in host
                    'system memory since the MappingMode can't not be used, select
                    'M_DEFAULT for band interleaved memory allocation.
                    If ImageCompType = ImCompressionTypeConstants.M_JPEG2000_LOSSY And ((OwnerSystem.BoardType = SystemBoardTypeConstants.M_1394_DMA) Or (OwnerSystem.BoardType = SystemBoardTypeConstants.M_1394_OHCI)) Then
                        AllocImage.Location = ImLocationConstants.M_HOST
                    End If

                    ' A throwing Allocate is the expected end of the loop when buffer memory runs
                    ' out; the exception is ignored.
                    Try
                        AllocImage.Allocate()

                        'store the image
                        SequenceImages(MaxSequenceImage) = AllocImage
                        MaxSequenceImage += 1

                        ' Stops at NB_IMAGE_MAX + 1 images, one more than the sequence keeps,
                        ' because one is always freed after the loop.
                        If (MaxSequenceImage >= NB_IMAGE_MAX + 1) Then
                            AllocationOK = False
                        End If
                    Catch ex As Exception
                        AllocationOK = False
                    End Try

                    lblComment.Text = "Allocating sequence images..." & Chr(13) & Chr(10) & _
                                            "Frame " & MaxSequenceImage.ToString
                    ' Forces a repaint, since this loop keeps the UI thread busy.
                    lblComment.Update()
                End While

                'free the last image since it was not allocated successfully
                MaxSequenceImage -= 1
                ' Whether the loop ended at the cap or on a failed Allocate, the top index holds
                ' the last image that did allocate, and it is released here. At the cap, 21 images
                ' were allocated and 20 are kept, leaving NB_IMAGE_MAX for the sequence.
                SequenceImages(MaxSequenceImage).Free()
                SequenceImages(MaxSequenceImage) = Nothing

                'Halt the continuous grab
                Digitizer.Halt()

                MultipleBufferingInProgress = True 'multiple buffering has been started
                If checkSaveToDisk.Checked Then
                    'create and open a new AVI file
                    AVIHandler = CType(CreateObject("MIL.AVIFIleHandler"), IAVIFileHandler)
                    ' The file is opened before multiple buffering starts, because recording keeps
                    ' running after Process returns and each frame reaches ProcessModifiedImage,
                    ' which writes to AVIHandler. It stays open until step 3 halts the grab.
                    AVIHandler.Open(Application.ActiveMILImagesPath & EXAMPLE_AVI, AVIFileFormatConstants.M_AVI_UNCOMPRESSED, AVIOpenOperationConstants.M_CREATE)

                    'grab the sequence in a file
                    Digitizer.MultipleBuffering.Process(DigOperationConstants.M_GRAB_TO_AVI_FILE, SequenceImages)
                    lblComment.Text = "Saving the sequence to an AVI file..." & Chr(13) & Chr(10) & _
                                       "Click <Next> or press <Enter> to continue."
                    lblComment.Update()
                Else
                    'temporary text to warn the user that the system could lock
                    'for up to a minute if a lot of memory is allocated.
                    lblComment.Text = "Recording uncompressed images..." & Chr(13) & Chr(10)
                    lblComment.Update()

                    'grab the sequence in memory (uncompressed)
                    Digitizer.MultipleBuffering.SynchronizationMode = DigSynchronizationModeConstants.M_CALLBACK
                    ' The count equals the number of kept images, so the in-memory sequence fills
                    ' each buffer once. Playback then indexes them by frame number.
                    Digitizer.MultipleBuffering.SequenceCount = MaxSequenceImage
                    Digitizer.MultipleBuffering.Process(DigOperationConstants.M_GRAB, SequenceImages)

                    MultipleBufferingInProgress = False 'multiple buffering has terminated immediatly
                    lblComment.Text = "Sequence recorded." & Chr(13) & Chr(10) & _
                                       "Click <Next> or press <Enter> to continue."
                    lblComment.Update()
                End If
                EnableControls(True, False, False)


            Case 3
                EnableControls(False, False, False) 'disable controls until playback is complete
                'Stop the continuous grab and the multiple buffering
                If checkSaveToDisk.Checked = True Then
                    lblComment.Text = "Waiting for processing to stop." & Chr(13) & Chr(10)
                    lblComment.Update()

                    'wait for the sequence to finish recording
                    Digitizer.MultipleBuffering.Halt(False)
                    MultipleBufferingInProgress = False 'multiple buffering has terminated

                    'close the AVI file
                    lblComment.Text &= "Closing AVI File." & Chr(13) & Chr(10)
                    lblComment.Update()
                    ' Closed only after the halt above, so no ProcessModifiedImage callback writes
                    ' to a closed file.
                    AVIHandler.Close()

                    'Get the number of frames and the frame rate
                    NbFrames = SequenceImages(0).FileInquire(Application.ActiveMILImagesPath & EXAMPLE_AVI, ImParameterConstants.M_NUMBER_OF_FRAMES)
                    FrameRate = SequenceImages(0).FileInquire(Application.ActiveMILImagesPath & EXAMPLE_AVI, ImParameterConstants.M_FRAME_RATE)
                Else
                    'Get the number of frames and the frame rate
                    NbFrames = Digitizer.MultipleBuffering.NumberOfFrameProcessed
                    FrameRate = Digitizer.MultipleBuffering.FrameRate
                End If

                lblComment.Text = Digitizer.MultipleBuffering.NumberOfFrameProcessed.ToString & " frames grabbed (" & _
                                  Digitizer.MultipleBuffering.NumberOfFrameMissed.ToString & " missed)"

                ' Skips the rate text when the rate is zero, which would divide 1000 by zero.
                If (Digitizer.MultipleBuffering.FrameRate > 0) Then
                    lblComment.Text &= ", at " & System.Math.Round(Digitizer.MultipleBuffering.FrameRate, 1).ToString & " frames/sec (" & System.Math.Round(1000 / Digitizer.MultipleBuffering.FrameRate, 1).ToString & " ms/frame)"
                End If

                lblComment.Text &= "." & Chr(13) & Chr(10) & "Click <Next> or press <Enter> to end the playback."

                PlaybackSequence()

            Case Else
                Me.Close()

        End Select
    End Sub

    Private Sub PlaybackSequence()
        EnableControls(False, False, False)

        'start the playback in a different thread
        If (NbFrames > 0) Then
            ' Playback starts only with at least one recorded frame; otherwise the end event is
            ' raised at once so the controls are re-enabled.
            TotalFramesReplayed = 0
            StopPlayback = False
            PlaybackThread = New Thread(AddressOf PlaybackThreadSub)
            ' The thread uses ActiveMIL COM objects. Its apartment must be set before Start, since
            ' it cannot change once the thread runs.
            PlaybackThread.ApartmentState = ApartmentState.STA
            PlaybackThread.Start()
        Else
            ' No frame were recorded so we simply use the PlaybackThread End Event.
            RaiseEvent PlaybackThreadEndEvent()
        End If
    End Sub



    Private Sub cmdReplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReplay.Click
        PlaybackSequence()
    End Sub

    Private Sub Digitizer_ProcessModifiedImage(ByVal sender As Object, ByVal e As AxMatrox.ActiveMIL.IDigitizerEvents_ProcessModifiedImageEvent) Handles Digitizer.ProcessModifiedImage
        ' Static, so the count persists for the life of the form and is not reset between
        ' recordings. Buffer parity and annotation numbers continue from the previous run.
        Static sFrameNumber As Integer
        ' Set once, on the first callback. A failure leaves the default mode and is ignored.
        If sFrameNumber = 0 Then
            Try
                ' Use high priority threading if possible
                ActiveMILThreading.Threads(1).BusMasterCopyMode = ThrBusMasterCopyModeConstants.M_COPY_NORMAL
            Catch exception As Exception
            End Try
        End If
        sFrameNumber += 1

        ' Images placed in host memory (JPEG 2000 on 1394 boards) get no annotation. The number is
        ' drawn into the grab buffer itself, so it becomes part of the saved and displayed pixels.
        If checkDrawFrameNumberAnnotations.Checked And SequenceImages(e.imageIndex).Location <> ImLocationConstants.M_HOST Then
            ' Draw the frame number annotation.
            GraphicContext.Image = SequenceImages(e.imageIndex)
            GraphicContext.CtlText(sFrameNumber)
        End If

        If checkSaveToDisk.Checked Then
            ' Save the image on disk or Digital Video tape.

            'dealing with compressed data?
            Dim LocalImage As IImage = Nothing

            ' This is the only test for compressed mode. Both objects exist in every mode but are
            ' allocated only for the lossy types.
            If ImageCompressed(0).IsAllocated Then
                ' First wait for all previously outstanding asynchronous functions using ImageCompressed
                ' image buffers to be completed.
                ActiveMILThreading.Wait(ThrWaitOptionConstants.M_WAIT_MASK_BUFFER_ALL_NO_CYCLING, ThrWaitMaskBufferConstants.M_BUFFER_ALL, 0)

                'Doubled Buffered Image Compression
                Dim imageNumber As Integer = sFrameNumber And 1
                ' Frames alternate between the two buffers by the parity of sFrameNumber, and the
                ' buffer filled on the previous frame is the one written. For example, frame 2
                ' compresses into buffer 0 and writes buffer 1, which holds frame 1. The file
                ' trails the grab by one frame, and sFrameNumber 1 writes nothing.
                ImageCompressed(imageNumber).Copy(SequenceImages(e.imageIndex), ImBandConstants.M_ALL_BANDS)

                If (sFrameNumber > 1) Then
                    LocalImage = ImageCompressed(1 - imageNumber)

                    'write data to file on disk
                    AVIHandler.Write(LocalImage, Digitizer.MultipleBuffering.FrameRate)
                    NbArchivedFrames += 1
                End If
            Else
                'uncompressed, write data to file on disk
                LocalImage = SequenceImages(e.imageIndex)
                ' Uncompressed frames are written straight from the grab buffer with no one-frame
                ' lag.
                AVIHandler.Write(LocalImage, Digitizer.MultipleBuffering.FrameRate)
                NbArchivedFrames += 1
            End If
        End If

        'display the last sequence image
        ImageBuffer.Copy(SequenceImages(e.imageIndex), ImBandConstants.M_ALL_BANDS)
    End Sub

    Private Sub PlaybackThreadSub()
        Dim LastFrame As Double = 0 'last frame of the sequence
        Dim FrameNumber As Double = 0   'current frame being processed
        Dim AppTimer As IApplicationTimer = Application.Timer

        Dim FramePlaybackTime As Double = 0 'time required to process a frame
        Dim TotalPlaybackTime As Double = 0 'total time to process the entire sequence.
        Dim i As Integer    'loop index
        Dim LoopCnt As Integer
        Dim j As Integer = 0 'Compressed data index

        ' CInt rounds the Double count taken from the file or the digitizer.
        LoopCnt = CInt(NbFrames)

        ' Step 3 closed the file, so each playback reopens it and closes it after the loop,
        ' letting Replay run again.
        If checkSaveToDisk.Checked Then
            'open an previously created AVI file
            AVIHandler.Open(Application.ActiveMILImagesPath & EXAMPLE_AVI, AVIFileFormatConstants.M_AVI_UNCOMPRESSED, AVIOpenOperationConstants.M_OPEN)
        End If

        Try
            ' Use high priority threading if possible
            ActiveMILThreading.Threads(1).BusMasterCopyMode = ThrBusMasterCopyModeConstants.M_COPY_NORMAL
        Catch exception As Exception
        End Try

        i = 0
        ' StopPlayback is checked once per frame, so a stop request from the closing form takes
        ' effect at the next frame boundary.
        While i < LoopCnt And Not StopPlayback
            'start the timer for this frame.
            AppTimer.SynchronizationMode = AppTimerSynchronizationModeConstants.M_CALLBACK
            AppTimer.Reset()

            If checkSaveToDisk.Checked Then
                'Get the next image
                If ImageCompressed(0).IsAllocated Then
                    j = i And 1    'alternate between buffer 0 and 1 each time
                    If (i > 0) Then
                        ' First wait for all previously outstanding asynchronous functions using ImageCompressed
                        ' image buffers to be completed. 
                        ActiveMILThreading.Wait(ThrWaitOptionConstants.M_WAIT_MASK_BUFFER_ALL_NO_CYCLING, ThrWaitMaskBufferConstants.M_BUFFER_ALL, 0)
                        'check for pipeline overrun.
                        TotalFramesReplayed += 1
                        'add the decompression of the image in the pipeline to
                        'the current pipeline.
                        ImageBuffer.Copy(ImageCompressed(1 - j), ImBandConstants.M_ALL_BANDS)

                    Else
                        'we'll actually read LoopCnt +1 images from an (LoopCnt +1 images long) AVI file.
                        LoopCnt += 1
                    End If

                    ' With NbFrames = 3, LoopCnt becomes 4. Pass 0 reads frame 0, passes 1 and 2
                    ' show the previous frame and read the next, and pass 3 only shows frame 2.
                    ' Every frame is read once and shown once.
                    If (i < LoopCnt - 1) Then
                        'wait for the first image of the sequence
                        AVIHandler.Read(ImageCompressed(j), CInt(LastFrame), 1) 'read a sequence of images.
                    End If
                Else
                    'uncompressed playback
                    ' The limited bandwidth of the disk array may not be able to display thirty frames/sec.
                    ' In the following example calling CtlUpdate, we may skip frames depending on the speed of the
                    ' disk array.
                    TotalFramesReplayed += 1
                    ' The destination is given as the string "ImageBuffer", which matches the Name
                    ' set on that control in the designer.
                    AVIHandler.Read("ImageBuffer", CInt(LastFrame), 1) 'read a sequence of images.
                End If
            Else
                'we are dealing with uncompressed images that are not saved to disk
                'Display the next image in the sequence.
                TotalFramesReplayed += 1
                ImageBuffer.Copy(SequenceImages(CInt(LastFrame)), ImBandConstants.M_ALL_BANDS)
                ' The limited bandwidth of the disk array may not be able to display thirty frames/sec.
                ' In the following example calling CtlUpdate, we may skip frames depending on the speed of the
                ' disk array.
                Display.CtlUpdate()    ' Update the display.

            End If

            'wait until 1/FrameRate seconds have passed to get the actual FramePlaybacktime
            FramePlaybackTime = AppTimer.Read()

            TotalPlaybackTime += FramePlaybackTime

            ' This is the time left in this frame's period. At 30 frames/sec the period is 0.0333
            ' s, so 0.010 s of work leaves a 0.0233 s wait.
            FramePlaybackTime = (1 / FrameRate) - FramePlaybackTime

            AppTimer.SynchronizationMode = AppTimerSynchronizationModeConstants.M_NO_CALLBACK
            AppTimer.Wait(FramePlaybackTime)

            ' A negative remainder means the frame overran its period, so it is not added. The
            ' total is work plus actual wait: 0.010 + 0.0233 = 0.0333 s per frame.
            If FramePlaybackTime > 0 Then TotalPlaybackTime += FramePlaybackTime

            LastFrame += 1
            LastFrame = LastFrame Mod LoopCnt 'If last frame then set counter to 0 so we can loop.

            ' Calculate the average frame playback time.
            AverageFramePlaybackTime = TotalPlaybackTime / TotalFramesReplayed

            i += 1
        End While

        If checkSaveToDisk.Checked Then
            'close the opened AVI file
            AVIHandler.Close()
        End If

        ' A VB event handler runs on the raising thread, and this one updates the controls, so the
        ' event is raised on the UI thread. BeginInvoke does not wait, so a closing form joining
        ' this thread does not block it.
        BeginInvoke(New MethodInvoker(Sub() RaiseEvent PlaybackThreadEndEvent()))

    End Sub


    ' Callback event used to synchronize when thread ends.
    Private Event PlaybackThreadEndEvent()


    ''' <summary>
    ''' NbArchivedFrames only grows when saving to disk and is never reset. The summary and the
    ''' reset of StopPlayback happen only once a disk recording has archived a frame.
    ''' </summary>
    Private Sub OnPlaybackThreadSubEnd()
        ' Only thread modifying the Framenumber is the "display.ProcessUpdate" which is syncronous with this thread so
        ' we are ok.

        If NbArchivedFrames > 0 Then
            'Even if the last image(s) was(were) not archived, we can check that
            'the display has been updated outside of the callback.
            StopPlayback = True
            ' An average of 0.0333 s shows as 30.03 frames/sec and 33.33 ms/frame.
            lblComment.Text = TotalFramesReplayed.ToString & " frames replayed at a frame rate of " & _
                              System.Math.Round(1 / AverageFramePlaybackTime, 2).ToString & " frames/sec (" & _
                              System.Math.Round(1000 * AverageFramePlaybackTime, 2).ToString & " ms/frame)." & _
                              Chr(13) & Chr(10) & "Click <Next> or press <Enter> to end."
            lblComment.Update()
        End If
        EnableControls(True, False, False)
    End Sub

    Private Sub ValidateLicense()

        'Maybe the system doesn't have the JPEG option
        rbLossyJPEG.Enabled = False
        rbLossyJPEG2000.Enabled = False

        'Get MIL's Runtime License Features.
        Dim nLicenseOptions As Long = CLng(Application.Inquire(AppInquireAndControlConstants.M_LICENSE_OPTIONS))

        ' Mask Jpeg from the returned nLicenseOptions.
        If (nLicenseOptions And AppLicenseOptionsConstants.M_PRO_JPEG_OBJECTS) Or (OwnerSystem.SystemType = SystemTypeConstants.M_SYSTEM_HOST) Then
            ' A host system enables this option without checking the license bit. The same holds
            ' for JPEG 2000 below.
            rbLossyJPEG.Enabled = True
        End If

        ' Mask Jpeg 2000 from the returned nLicenseOptions (Jpeg 2000 is tied to Jpeg).
        If (nLicenseOptions And AppLicenseOptionsConstants.M_PRO_JPEG2000_OBJECTS) Or (OwnerSystem.SystemType = SystemTypeConstants.M_SYSTEM_HOST) Then
            rbLossyJPEG2000.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Only one branch runs: an active recording is halted, else a running playback is stopped and
    ''' joined, else the live grab is halted.
    ''' </summary>
    Private Sub frmExample_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'make sure the acquisition/ playback have stopped.
        If MultipleBufferingInProgress Then
            ' Stop the recording of the AVI with a raw grab in process.
            Digitizer.MultipleBuffering.Halt(False)
            ' As in step 3, the AVI file opened in step 2 is closed once the grab has halted.
            If checkSaveToDisk.Checked Then AVIHandler.Close()
        ElseIf Not StopPlayback Then
            'playback in progress in a separate thread
            StopPlayback = True
            lblComment.Text = "Waiting for playback to end..."
            lblComment.Update()
            ' Joined before the images below are freed, because the playback thread reads
            ' SequenceImages and ImageCompressed.
            PlaybackThread.Join()
        ElseIf Digitizer.GrabInProgress Then
            Digitizer.Halt()
        End If

        'free the sequence images
        Dim i As Integer
        ' Only indices below MaxSequenceImage are live. The spare at that index was already freed
        ' after allocation.
        For i = 0 To MaxSequenceImage - 1

            'free the image in the sequence image buffer
            If Not SequenceImages(i) Is Nothing Then
                If SequenceImages(i).IsAllocated = True Then
                    SequenceImages(i).Free()
                End If
                SequenceImages(i) = Nothing
            End If
        Next

        ' These objects exist only after step 2 has run, hence the Nothing checks.
        For i = 0 To 1
            If Not ImageCompressed(i) Is Nothing Then
                If ImageCompressed(i).IsAllocated = True Then
                    ImageCompressed(i).Free()
                End If
                ImageCompressed(i) = Nothing
            End If
        Next

    End Sub

    Private Sub checkSaveToDisk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkSaveToDisk.CheckedChanged
        ' Compressed frames are produced only on the save-to-disk path, so without it only
        ' uncompressed stays selectable.
        If checkSaveToDisk.Checked = False Then
            rbUncompressed.Checked = True
            rbLossyJPEG.Checked = False
            rbLossyJPEG2000.Checked = False
            rbLossyJPEG.Enabled = False
            rbLossyJPEG2000.Enabled = False
        Else
            ' Re-enables the lossy choices according to the license.
            ValidateLicense()
        End If
    End Sub

    ''' <summary>
    ''' Every call passes False for radio buttons and check boxes, so the format and save options
    ''' are locked after the first Next.
    ''' </summary>
    Private Sub EnableControls(ByVal bButtons As Boolean, ByVal bRadioButtons As Boolean, ByVal bCheckBoxes As Boolean)
        rbUncompressed.Enabled = bRadioButtons
        rbLossyJPEG.Enabled = bRadioButtons
        rbLossyJPEG2000.Enabled = bRadioButtons
        checkDrawFrameNumberAnnotations.Enabled = bCheckBoxes
        checkSaveToDisk.Enabled = bCheckBoxes
        ' Replay is offered only from step 3, once a sequence exists.
        If StepNumber = 3 Then cmdReplay.Enabled = bButtons
        cmdNext.Enabled = bButtons
        If bButtons Then cmdNext.Focus()
    End Sub


End Class
