''' <summary>
''' Drives the MRegistration example form and checks that the three CircuitBoardPart crops are laid
''' into a mosaic at the offsets in Places. It also checks that the marking step draws a cross at
''' each crop's center, and that images with nothing in common make registration report an error.
''' The failure test points ACTIVEMIL_IMAGES at a temporary folder of noise images. Pixel arrays
''' from FormDriver.GrayLevels are indexed (x, y).
''' </summary>
Public Class MRegistrationTests
    Private Shared Function Create() As Form
        Return New MRegistration.frmExample()
    End Function

    ''' <summary>Where the sample crops lie in the board they were cut from.</summary>
    Private Shared ReadOnly Places As Point() = {New Point(0, 0), New Point(200, 30), New Point(390, 70)}

    <Fact>
    Public Sub OpensWithItsIntroduction()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                ' The whole text must match, including the vbCrLf line break.
                Assert.Equal("This program will make a mosaic from many source images." & vbCrLf & "Click <Next> or press <Enter> to continue.",
                             driver.Find(Of Label)("lblComment").Text)
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub ComposesTheBoardAndMarksEachImage()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                For i = 0 To 2
                    ' Each of the first three steps shows one source image, numbered from 0.
                    Assert.StartsWith("Image " & i, driver.NextStep())
                Next
                Assert.StartsWith("Mosaic image.", driver.NextStep())
                Dim mosaic = FormDriver.GrayLevels(driver.Shown())
                ' The crops are 320 by 240, so the last one at (390, 70) makes the mosaic 390 +
                ' 320 = 710 wide and 70 + 240 = 310 tall.
                Assert.Equal(710, mosaic.GetLength(0))
                Assert.Equal(310, mosaic.GetLength(1))
                For i = 0 To 2
                    Dim crop = FormDriver.GrayLevels(New Bitmap(IO.Path.Combine(FormDriver.ImagesFolder, "CircuitBoardPart" & i & ".mim")))
                    For y = 0 To crop.GetLength(1) - 1
                        For x = 0 To crop.GetLength(0) - 1
                            ' Each crop pixel must appear unchanged at its offset. For example,
                            ' crop 1's pixel (0, 0) sits at mosaic (200, 30).
                            Assert.Equal(crop(x, y), mosaic(Places(i).X + x, Places(i).Y + y))
                        Next
                    Next
                Next

                Assert.StartsWith("The bounding boxes and the center of all source images have been drawn", driver.NextStep())
                Dim marked = FormDriver.GrayLevels(driver.Shown())
                ' The green component of the drawing color is compared with the gray level of the
                ' marked pixels.
                Dim foreground = driver.Find(Of AxMatrox.ActiveMIL.AxMGraphicContext)("GraphicContext").ForegroundColor
                For Each place In Places
                    ' The center is the offset plus half the crop size, so crop 2's center is
                    ' (550, 190).
                    Dim center = New Point(place.X + 160, place.Y + 120)
                    ' Checks seven pixels along each arm of the cross, from d = -3 to 3.
                    For d = -3 To 3
                        Assert.Equal(CInt(foreground.G), marked(center.X + d, center.Y))
                        Assert.Equal(CInt(foreground.G), marked(center.X, center.Y + d))
                    Next
                Next
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReportsImagesThatShareNothing()
        ' The GUID suffix gives each run its own folder.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "MRegistrationTests" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        ' A fixed seed produces the same noise on every run, so the failure can be reproduced.
        Dim random As New Random(7)
        For i = 0 To 2
            Using noise As New Bitmap(320, 240)
                For y = 0 To 239
                    For x = 0 To 319
                        Dim level = random.Next(256)
                        noise.SetPixel(x, y, Color.FromArgb(level, level, level))
                    Next
                Next
                ' Saved in TIFF format under the .mim names that the form loads.
                noise.Save(IO.Path.Combine(folder, "CircuitBoardPart" & i & ".mim"), Imaging.ImageFormat.Tiff)
            End Using
        Next
        Try
            FormDriver.Run(AddressOf Create,
                Sub(driver)
                    For i = 0 To 2
                        driver.NextStep()
                    Next
                    ' In place of the mosaic, the fourth step shows this exact error text.
                    Assert.Equal("Error: Registration was not successful." & vbCrLf & "Click <Next> or press <Enter> to continue.", driver.NextStep())
                    driver.Find(Of Button)("cmdNext").PerformClick()
                    driver.Pump()
                    ' Unlike the metrology test, this one requires the form to be disposed, not
                    ' just hidden.
                    Assert.True(driver.Form.IsDisposed)
                    Assert.Empty(driver.Messages)
                End Sub,
                New Dictionary(Of String, String) From {{"ACTIVEMIL_IMAGES", folder}})
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class
