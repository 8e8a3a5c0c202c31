''' <summary>
''' Drives the MImageDeinterlace example form through FormDriver and checks each step's label text
''' and displayed pixels against the interlaced bird sample in FormDriver.ImagesFolder. Each test
''' builds the form with Create and passes Run a callback that advances with NextStep and reads the
''' display with Shown. Some tests also pass a dictionary that sets ACTIVEMIL_CAMERA or
''' ACTIVEMIL_IMAGES, which changes where the form looks for its camera or images. Gray levels come
''' back as two-dimensional arrays indexed (x, y), so GetLength(0) is the width. Most tests finish
''' by requiring driver.Messages to be empty.
''' </summary>
Public Class MImageDeinterlaceTests
    Private Shared Function Create() As Form
        Return New MImageDeinterlace.frmExample()
    End Function

    ''' <summary>
    ''' Passed to Run by the tests that must not reach a live camera; with it, step 4 reports that
    ''' no digitizer can be allocated.
    ''' </summary>
    Private Shared ReadOnly NoCamera As New Dictionary(Of String, String) From {{"ACTIVEMIL_CAMERA", Nothing}}

    <Fact>
    Public Sub OpensOnTheInterlacedBird()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                Dim bird = FormDriver.GrayLevels(New Bitmap(IO.Path.Combine(FormDriver.ImagesFolder, "InterlacedBird.mim")))
                Assert.StartsWith("This image has been grabbed using an interlaced camera.", driver.Find(Of Label)("lblComment").Text)
                Dim display = driver.Find(Of Control)("Display")
                ' The display control is sized to the image: the width comes from dimension 0 and
                ' the height from dimension 1.
                Assert.Equal(New Size(bird.GetLength(0), bird.GetLength(1)), display.Size)
                Assert.Equal(bird, FormDriver.GrayLevels(driver.Shown()))
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReportsAMissingImageAndEndsOnTheNextClick()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                ' The images folder is redirected to the temp folder, which is expected not to
                ' hold the bird file. Assert.Single also fails if more than one message arrives.
                Assert.Contains("InterlacedBird.mim", Assert.Single(driver.Messages))
                driver.Find(Of Button)("cmdNext").PerformClick()
                ' The test waits on a condition rather than checking once, because disposal may
                ' come some time after the click.
                driver.WaitFor(Function() driver.Form.IsDisposed)
            End Sub, New Dictionary(Of String, String) From {{"ACTIVEMIL_IMAGES", IO.Path.GetTempPath()}})
    End Sub

    ''' <summary>Step 2 keeps the even rows and makes each odd row the mean of the even rows around it
    ''' (the last row copies the one above); step 3 reloads and doubles the even rows.</summary>
    <Fact>
    Public Sub DeinterlacesTheLoadedBird()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                Dim bird = FormDriver.GrayLevels(New Bitmap(IO.Path.Combine(FormDriver.ImagesFolder, "InterlacedBird.mim")))
                Dim width = bird.GetLength(0), height = bird.GetLength(1)
                ' NextStep returns the comment text of the step it moves to, and the form opens on
                ' step 1.
                Assert.StartsWith("The image has been deinterlaced using the impDeinterlaceAverage algorithm.", driver.NextStep())
                Dim average = FormDriver.GrayLevels(driver.Shown())
                Assert.StartsWith("The image has been deinterlaced using the impDeinterlaceDiscard algorithm.", driver.NextStep())
                Dim discard = FormDriver.GrayLevels(driver.Shown())
                For y = 0 To height - 1
                    For x = 0 To width - 1
                        If y Mod 2 = 0 Then
                            Assert.Equal(bird(x, y), average(x, y))
                            Assert.Equal(bird(x, y), discard(x, y))
                        Else
                            ' Worked example: in a 6-row image, row 3 expects (row 2 + row 4) / 2.
                            ' For row 5, y + 1 = 6 is not below 6, so row 4 is expected. Neighbors
                            ' 100 and 101 give 100.5, and the ±0.5 range accepts either rounding.
                            Dim mean = If(y + 1 < height, (bird(x, y - 1) + bird(x, y + 1)) / 2, bird(x, y - 1))
                            Assert.InRange(average(x, y), mean - 0.5, mean + 0.5)
                            ' Discard fills each odd row with a copy of the even row above it.
                            Assert.Equal(bird(x, y - 1), discard(x, y))
                        End If
                    Next
                Next
                ' Checks that averaging changed the image and did not just pass the input through.
                Assert.NotEqual(bird, average)
                Assert.Empty(driver.Messages)
            End Sub, NoCamera)
    End Sub

    <Fact>
    Public Sub EndsAfterStep4WithoutACamera()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                driver.NextStep()
                driver.NextStep()
                ' The third NextStep reaches step 4, where digitizer allocation fails under
                ' NoCamera.
                Assert.StartsWith("No digitizer can be allocated.", driver.NextStep())
                driver.Find(Of Button)("cmdNext").PerformClick()
                driver.WaitFor(Function() driver.Form.IsDisposed)
                Assert.Empty(driver.Messages)
            End Sub, NoCamera)
    End Sub

    ''' <summary>With the camera filming the bird, the live steps show moving frames; the binary motion
    ''' image is black and white; step 9 stops the grab thread, so the display then stays still, on
    ''' the newest processed frame.</summary>
    <Fact>
    Public Sub GrabsLiveFramesUntilStep9()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                driver.NextStep()
                driver.NextStep()
                Assert.StartsWith("The grabbed image is displayed.", driver.NextStep())
                Dim first = FormDriver.GrayLevels(driver.Shown())
                ' Multidimensional arrays are not generic enumerables, so Cast(Of Integer) is
                ' needed before SequenceEqual. This waits until a frame differs from the first
                ' one, which shows the display is updating.
                driver.WaitFor(Function() Not FormDriver.GrayLevels(driver.Shown()).Cast(Of Integer).SequenceEqual(first.Cast(Of Integer)))
                driver.NextStep()
                driver.NextStep()
                Assert.StartsWith("The motion is detected on grabbed images.", driver.NextStep())
                driver.WaitFor(Function()
                                   Dim levels = FormDriver.GrayLevels(driver.Shown()).Cast(Of Integer)
                                   ' Requiring both 0 and 255 stops an all-black or all-white
                                   ' frame from passing as a motion image.
                                   Return levels.All(Function(v) v = 0 OrElse v = 255) AndAlso levels.Contains(255) AndAlso levels.Contains(0)
                               End Function)
                driver.NextStep()
                ' The adaptive output has gray levels; waiting for it keeps a binary frame from
                ' being the last one shown.
                driver.WaitFor(Function() FormDriver.GrayLevels(driver.Shown()).Cast(Of Integer).Any(Function(v) v <> 0 AndAlso v <> 255))
                Assert.StartsWith("This is the last grabbed image.", driver.NextStep())
                Dim last = FormDriver.GrayLevels(driver.Shown())
                Threading.Thread.Sleep(300)
                ' After 300 ms the display must not have changed, which shows that grabbing
                ' stopped at step 9.
                Assert.Equal(last, FormDriver.GrayLevels(driver.Shown()))
                ' Adaptive discard keeps the even field of the frame it processed last: the newest
                ' one before the buffer grabbed into meanwhile.
                Dim field = Function(name As String) driver.Form.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(driver.Form)
                ' With four buffers and CurrentGrabIndex = 0, (0 + 3) Mod 4 = 3, the buffer just
                ' before the current one. Adding 3 instead of subtracting 1 keeps the index
                ' non-negative.
                Dim processed = DirectCast(DirectCast(field("GrabImages"), Object())((CInt(field("CurrentGrabIndex")) + 3) Mod 4), ImagingRuntime.ImageBuffer)
                Dim current = FormDriver.GrayLevels(processed.ToBitmap())
                ' Only even rows are compared, because discard replaces the odd rows.
                For y = 0 To last.GetLength(1) - 1 Step 2
                    For x = 0 To last.GetLength(0) - 1
                        Assert.Equal(current(x, y), last(x, y))
                    Next
                Next
                Assert.Empty(driver.Messages)
            End Sub, New Dictionary(Of String, String) From {{"ACTIVEMIL_CAMERA", IO.Path.Combine(FormDriver.ImagesFolder, "InterlacedBird.mim")}})
    End Sub
End Class
