Imports System.Globalization

''' <summary>
''' Runs the MMetrology example form step by step and compares the results list and overlay colors
''' with the sample geometry, using tolerances for measured values.
''' </summary>
Public Class MMetrologyTests
    ' What the sample images show (in pixels): SingleModel.mim has an L-shaped part with holes of radius 14
    ' at (120, 75) and 10 at (120, 125), its bottom edge 150 long at y = 200, its left edge 160 long,
    ' its top at y = 40 and its foot's end at x = 240; Hook.tif has it moved by (8, 6), calibrated 0.1 per pixel.
    Private Shared Function Create() As Form
        Return New MMetrology.frmExample()
    End Function

    ''' <summary>The value column of the results list.</summary>
    Private Shared Function Values(driver As FormDriver) As List(Of String)
        ' SubItems(2) is the third column. Trimming removes padding so the text compares exactly
        ' and parses.
        Return driver.Find(Of ListView)("listResults").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text.Trim()).ToList()
    End Function

    Private Shared Function Number(text As String) As Double
        ' The invariant culture makes "1.4" parse the same whatever the machine's decimal
        ' separator is.
        Return Double.Parse(text, CultureInfo.InvariantCulture)
    End Function

    Private Shared Sub Near(expected As Double, text As String, tolerance As Double)
        ' For example, Near(150, text, 2) accepts anything from 148 to 152.
        Assert.InRange(Number(text), expected - tolerance, expected + tolerance)
    End Sub

    ''' <summary>
    ''' Scans every pixel and stops at the first exact match. Comparing ToArgb values avoids Color
    ''' equality, which also compares color names.
    ''' </summary>
    Private Shared Function Shows(driver As FormDriver, color As Color) As Boolean
        Dim picture = driver.Shown()
        For y = 0 To picture.Height - 1
            For x = 0 To picture.Width - 1
                If picture.GetPixel(x, y).ToArgb() = color.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub OpensOnSingleModel()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                Dim part = FormDriver.GrayLevels(New Bitmap(IO.Path.Combine(FormDriver.ImagesFolder, "SingleModel.mim")))
                Assert.StartsWith("This program will measure geometric features", driver.Find(Of Label)("lblComment").Text)
                Assert.Equal(part, FormDriver.GrayLevels(driver.Shown()))
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub MeasuresThePartThenFindsItAndMeasuresItThere()
        FormDriver.Run(AddressOf Create,
            Sub(driver)
                driver.NextStep()
                Assert.True(Shows(driver, Color.Blue))
                driver.NextStep()
                Dim v = Values(driver)
                ' 14 and 10 are the hole radii, 150 is the bottom edge, and 50 is the distance
                ' between the hole centers, 125 − 75.
                Near(14, v(0), 0.5) : Near(10, v(1), 0.5) : Near(150, v(2), 2) : Near(50, v(3), 0.5)
                Assert.True(Shows(driver, Color.Magenta))
                driver.NextStep()
                Assert.Equal("Passed", Values(driver)(0))
                Assert.True(Shows(driver, Color.Lime))
                For s = 5 To 7 : driver.NextStep() : Next
                Dim before = Values(driver)
                ' At 0.1 per pixel, radii of 14 and 10 pixels become 1.4 and 1.0.
                Near(1.4, before(0), 0.05) : Near(1.0, before(1), 0.05)
                driver.NextStep()
                ' Only requires that at least one result of this step reads Failed.
                Assert.Contains("Failed", Values(driver))
                Assert.StartsWith("An image model has been defined and found", driver.NextStep())
                Assert.True(Shows(driver, Color.Lime))
                driver.NextStep() : driver.NextStep()
                v = Values(driver)
                ' The bottom edge of 150 and left edge of 160 pixels become 15 and 16 after
                ' calibration.
                Near(1.4, v(0), 0.05) : Near(1.0, v(1), 0.05) : Near(15, v(2), 0.2) : Near(16, v(3), 0.2)
                ' Each comma-separated coordinate is rounded to one decimal, so small subpixel
                ' differences cannot fail the comparison.
                Assert.Equal("12.8, 4.6", String.Join(", ", v(4).Split(","c).Select(Function(c) Math.Round(Number(c.Trim()), 1).ToString(CultureInfo.InvariantCulture))))
                Assert.Equal("24.8, 18.1", String.Join(", ", v(5).Split(","c).Select(Function(c) Math.Round(Number(c.Trim()), 1).ToString(CultureInfo.InvariantCulture))))
                ' The measured position must differ from the one measured before the part was
                ' located.
                Assert.NotEqual(before(4), v(4))
                driver.NextStep()
                ' The indexed Where keeps entries 0, 2, 4 and 6. Matching a four-item array means
                ' the list has exactly seven or eight entries.
                Assert.Equal({"Passed", "Passed", "Passed", "Passed"}, Values(driver).Where(Function(t, i) i Mod 2 = 0))
                Assert.Empty(driver.Messages)
            End Sub)
    End Sub

    <Fact>
    Public Sub EndsWhenThePartIsNotFound()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "MMetrologyTests")
        IO.Directory.CreateDirectory(folder)
        ' Overwrite is allowed so a file left in the fixed temp folder by an earlier run does not
        ' make Copy throw.
        IO.File.Copy(IO.Path.Combine(FormDriver.ImagesFolder, "SingleModel.mim"), IO.Path.Combine(folder, "SingleModel.mim"), True)
        Using blank As New Bitmap(640, 480)
            Using graphics = System.Drawing.Graphics.FromImage(blank)
                ' A uniform gray Hook.tif gives the model search nothing to find.
                graphics.Clear(Color.FromArgb(60, 60, 60))
            End Using
            blank.Save(IO.Path.Combine(folder, "Hook.tif"), Imaging.ImageFormat.Tiff)
        End Using
        Try
            FormDriver.Run(AddressOf Create,
                Sub(driver)
                    ' These seven calls reach step 8, so the next NextStep lands on step 9, where
                    ' the search reports its failure.
                    For s = 2 To 8 : driver.NextStep() : Next
                    Assert.Contains("no occurrence was found", driver.NextStep())
                    driver.Find(Of Button)("cmdNext").PerformClick()
                    driver.Pump()
                    ' The closed form is accepted whether it was disposed or only hidden.
                    Assert.True(driver.Form.IsDisposed OrElse Not driver.Form.Visible)
                End Sub, New Dictionary(Of String, String) From {{"ACTIVEMIL_IMAGES", folder}})
        Finally
            ' Runs even when an assertion fails, so the temp folder is always removed.
            IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class
