Public Class MImageDeinterlaceTests
    Private Shared Function Create() As Form
        Return New MImageDeinterlace.frmExample()
    End Function

    <Fact>
    Public Sub OpensOnTheInterlacedBird()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                Dim bird = FormDriver.GrayLevels(New Bitmap(IO.Path.Combine(FormDriver.ImagesFolder, "InterlacedBird.mim")))
                Assert.StartsWith("This image has been grabbed using an interlaced camera.", driver.Find(Of Label)("lblComment").Text)
                Dim display = driver.Find(Of Control)("Display")
                Assert.Equal(New Size(bird.GetLength(0), bird.GetLength(1)), display.Size)
                Assert.Equal(bird, FormDriver.GrayLevels(driver.Shown()))
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub
End Class
