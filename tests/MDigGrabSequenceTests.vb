''' <summary>
''' Tests that drive the grab-sequence form through FormDriver, with environment variables that
''' point its camera at a sample image and its image output at a temporary folder. RunWithCamera
''' sets up that folder and hands it to each test. RecordAndPlayBack is shared by the file-recording
''' tests: it clicks Next twice, so recording must start from the form's first step. AviHeader then
''' reads the written file to check its frame count and codec.
''' </summary>
Public Class MDigGrabSequenceTests
    Private Shared Function Create() As Form
        Return New MDigGrabSequence.frmExample()
    End Function

    ''' <summary>Runs the form with a camera filming a sample image and a fresh images folder for the AVI file.</summary>
    Private Shared Sub RunWithCamera(body As Action(Of FormDriver, String))
        ' A new GUID folder per run keeps each test's AVI file apart, and the Finally deletes it
        ' even when the test fails.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "MDigGrabSequenceTests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Try
            ' FormDriver.Run restores these variables after the form closes, so they hold only for
            ' this run.
            FormDriver.Run(AddressOf Create, Sub(driver) body(driver, folder), New Dictionary(Of String, String) From {
                {"ACTIVEMIL_CAMERA", IO.Path.Combine(FormDriver.ImagesFolder, "CircuitBoardPart0.mim")},
                {"ACTIVEMIL_IMAGES", folder}})
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>The frame count and the video codec written in the AVI file's headers (avih, strh).</summary>
    Private Shared Function AviHeader(folder As String) As Tuple(Of Integer, String)
        Dim bytes = IO.File.ReadAllBytes(IO.Path.Combine(folder, "VBActiveMilSequence.avi"))
        ' The offsets follow the RIFF AVI layout: the form type is at 8, and the avih chunk id is
        ' at 24, after the 12-byte hdrl LIST header.
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(bytes, 0, 4))
        Assert.Equal("AVI avih", Text.Encoding.ASCII.GetString(bytes, 8, 4) & Text.Encoding.ASCII.GetString(bytes, 24, 4))
        ' Offset 48 is avih's fifth field, the total frame count (32 + 16). Offset 112 is the
        ' stream header's codec field (108 + 4).
        Return Tuple.Create(BitConverter.ToInt32(bytes, 48), Text.Encoding.ASCII.GetString(bytes, 112, 4))
    End Function

    ''' <summary>Records to the file for a while, stops, and waits for the playback's summary.</summary>
    Private Shared Function RecordAndPlayBack(driver As FormDriver, folder As String) As Integer
        Assert.StartsWith("Saving the sequence to an AVI file...", driver.NextStep())
        ' Recording runs for about one second of real time, so the frame count varies and is only
        ' checked to be above zero.
        Dim recordUntil = DateTime.Now.AddSeconds(1)
        driver.WaitFor(Function() DateTime.Now > recordUntil)
        Assert.Matches("^\d+ frames grabbed \(\d+ missed\), at [\d.]+ frames/sec", driver.NextStep())
        Dim frames = AviHeader(folder).Item1
        Assert.True(frames > 0, "The AVI file holds no frame.")
        ' Playback must report the same frame count that the file header holds.
        driver.WaitFor(Function() driver.Find(Of Label)("lblComment").Text.StartsWith(frames & " frames replayed at a frame rate of "))
        Return frames
    End Function

    <Fact>
    Public Sub ShowsTheLiveImageWithOnlyUncompressedEnabled()
        RunWithCamera(
            Sub(driver, folder)
                Assert.StartsWith("This example will grab a sequence in real-time.", driver.Find(Of Label)("lblComment").Text)
                Dim first = FormDriver.GrayLevels(driver.Shown())
                ' This waits until the live image changes from the first snapshot, which shows
                ' that frames keep arriving.
                driver.WaitFor(Function() Not FormDriver.GrayLevels(driver.Shown()).Cast(Of Integer).SequenceEqual(first.Cast(Of Integer)))
                Assert.True(driver.Find(Of RadioButton)("rbUncompressed").Enabled)
                Assert.False(driver.Find(Of RadioButton)("rbLossyJPEG").Enabled)
                Assert.False(driver.Find(Of RadioButton)("rbLossyJPEG2000").Enabled)
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub RecordsToTheAviFileAndPlaysItBack()
        RunWithCamera(
            Sub(driver, folder)
                ' The playback's end enables the buttons again, on the form's own thread.
                Dim formThread = Threading.Thread.CurrentThread, enabledElsewhere = False
                ' This flags any EnabledChanged call that is not on the thread running the test
                ' body.
                AddHandler driver.Find(Of Button)("cmdNext").EnabledChanged, Sub() enabledElsewhere = enabledElsewhere OrElse Threading.Thread.CurrentThread IsNot formThread
                Dim frames = RecordAndPlayBack(driver, folder)
                Assert.Equal("DIB ", AviHeader(folder).Item2)
                Dim replay = driver.Find(Of Button)("cmdReplay")
                Assert.True(replay.Enabled)
                replay.PerformClick()
                ' Right after Replay is clicked, Next stays disabled until playback ends.
                Assert.False(driver.Find(Of Button)("cmdNext").Enabled)
                driver.WaitFor(Function() driver.Find(Of Button)("cmdNext").Enabled)
                Assert.StartsWith(frames & " frames replayed at a frame rate of ", driver.Find(Of Label)("lblComment").Text)
                Assert.False(enabledElsewhere, "The playback thread enabled the buttons.")
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub RecordsToMemoryAndPlaysTheBuffers()
        RunWithCamera(
            Sub(driver, folder)
                driver.Find(Of CheckBox)("checkSaveToDisk").Checked = False
                Assert.StartsWith("Sequence recorded.", driver.NextStep())
                ' A memory recording stops at 20 frames, unlike the timed file recording.
                Assert.Matches("^20 frames grabbed \(\d+ missed\), at [\d.]+ frames/sec", driver.NextStep())
                driver.WaitFor(Function() driver.Find(Of Button)("cmdNext").Enabled)
                ' Nothing may reach the folder when saving to disk is off.
                Assert.Empty(IO.Directory.GetFiles(folder))
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub RecordsJpegImagesWhenTheLossyChoiceIsChecked()
        RunWithCamera(
            Sub(driver, folder)
                ' The codec choice must be made before the first Next starts recording.
                driver.Find(Of RadioButton)("rbLossyJPEG").Checked = True
                RecordAndPlayBack(driver, folder)
                Assert.Equal("MJPG", AviHeader(folder).Item2)
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub
End Class
