Public Class MDigGrabSequenceTests
    Private Shared Function Create() As Form
        Return New MDigGrabSequence.frmExample()
    End Function

    ''' <summary>A camera filming a sample image, and a fresh images folder for the AVI file.</summary>
    Private Shared Function Camera(folder As String) As Dictionary(Of String, String)
        IO.Directory.CreateDirectory(folder)
        Return New Dictionary(Of String, String) From {
            {"ACTIVEMIL_CAMERA", IO.Path.Combine(FormDriver.ImagesFolder, "CircuitBoardPart0.mim")},
            {"ACTIVEMIL_IMAGES", folder}}
    End Function

    Private Shared Function TempFolder() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "MDigGrabSequenceTests", Guid.NewGuid().ToString("N"))
    End Function

    ''' <summary>The frame count and the video codec written in the AVI file's headers (avih, strh).</summary>
    Private Shared Function AviHeader(file As String) As Tuple(Of Integer, String)
        Dim bytes = IO.File.ReadAllBytes(file)
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(bytes, 0, 4))
        Assert.Equal("AVI avih", Text.Encoding.ASCII.GetString(bytes, 8, 4) & Text.Encoding.ASCII.GetString(bytes, 24, 4))
        Return Tuple.Create(BitConverter.ToInt32(bytes, 48), Text.Encoding.ASCII.GetString(bytes, 112, 4))
    End Function

    ''' <summary>Records to the file for a while, stops, and waits for the playback's summary.</summary>
    Private Shared Function RecordAndPlayBack(driver As FormDriver, file As String) As Integer
        Assert.StartsWith("Saving the sequence to an AVI file...", driver.NextStep())
        Dim recordUntil = DateTime.Now.AddSeconds(1)
        driver.WaitFor(Function() DateTime.Now > recordUntil)
        Assert.Matches("^\d+ frames grabbed \(\d+ missed\), at [\d.]+ frames/sec", driver.NextStep())
        Dim frames = AviHeader(file).Item1
        Assert.True(frames > 0, "The AVI file holds no frame.")
        driver.WaitFor(Function() driver.Find(Of Label)("lblComment").Text.StartsWith(frames & " frames replayed at a frame rate of "))
        Return frames
    End Function

    <Fact>
    Public Sub ShowsTheLiveImageWithOnlyUncompressedEnabled()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                Assert.StartsWith("This example will grab a sequence in real-time.", driver.Find(Of Label)("lblComment").Text)
                Dim first = FormDriver.GrayLevels(driver.Shown())
                driver.WaitFor(Function() Not FormDriver.GrayLevels(driver.Shown()).Cast(Of Integer).SequenceEqual(first.Cast(Of Integer)))
                Assert.True(driver.Find(Of RadioButton)("rbUncompressed").Enabled)
                Assert.False(driver.Find(Of RadioButton)("rbLossyJPEG").Enabled)
                Assert.False(driver.Find(Of RadioButton)("rbLossyJPEG2000").Enabled)
                Assert.Empty(driver.Messages)
            End Sub, Camera(TempFolder()))
    End Sub

    <Fact>
    Public Sub RecordsToTheAviFileAndPlaysItBack()
        Dim folder = TempFolder()
        Dim file = IO.Path.Combine(folder, "VBActiveMilSequence.avi")
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                Dim frames = RecordAndPlayBack(driver, file)
                Assert.Equal("DIB ", AviHeader(file).Item2)
                Dim replay = driver.Find(Of Button)("cmdReplay")
                Assert.True(replay.Enabled)
                replay.PerformClick()
                Assert.False(driver.Find(Of Button)("cmdNext").Enabled)
                driver.WaitFor(Function() driver.Find(Of Button)("cmdNext").Enabled)
                Assert.StartsWith(frames & " frames replayed at a frame rate of ", driver.Find(Of Label)("lblComment").Text)
                Assert.Empty(driver.Messages)
            End Sub, Camera(folder))
    End Sub

    <Fact>
    Public Sub RecordsToMemoryAndPlaysTheBuffers()
        Dim folder = TempFolder()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                driver.Find(Of CheckBox)("checkSaveToDisk").Checked = False
                Assert.StartsWith("Sequence recorded.", driver.NextStep())
                Assert.Matches("^20 frames grabbed \(\d+ missed\), at [\d.]+ frames/sec", driver.NextStep())
                driver.WaitFor(Function() driver.Find(Of Button)("cmdNext").Enabled)
                Assert.Empty(IO.Directory.GetFiles(folder))
                Assert.Empty(driver.Messages)
            End Sub, Camera(folder))
    End Sub

    <Fact>
    Public Sub RecordsJpegImagesWhenTheLossyChoiceIsChecked()
        Dim folder = TempFolder()
        Dim file = IO.Path.Combine(folder, "VBActiveMilSequence.avi")
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                driver.Find(Of RadioButton)("rbLossyJPEG").Checked = True
                RecordAndPlayBack(driver, file)
                Assert.Equal("MJPG", AviHeader(file).Item2)
                Assert.Empty(driver.Messages)
            End Sub, Camera(folder))
    End Sub
End Class
