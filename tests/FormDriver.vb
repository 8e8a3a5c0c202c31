Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a program's form on a thread of its own, as its start does, and drives it through its
''' controls. Any message box the program shows is closed and its text (Mono's message box keeps
''' it in a field) kept in Messages.
''' </summary>
Public Class FormDriver
    Public ReadOnly Form As Form
    Public ReadOnly Messages As New List(Of String)

    Private Sub New(form As Form)
        Me.Form = form
    End Sub

    ''' <summary>Creates the form on an STA thread, runs the test body and closes the form.</summary>
    Public Shared Sub Run(create As Func(Of Form), body As Action(Of FormDriver), Optional environment As Dictionary(Of String, String) = Nothing)
        Dim failure As Exception = Nothing
        Dim saved As New Dictionary(Of String, String)
        If environment IsNot Nothing Then
            For Each pair In environment
                saved(pair.Key) = System.Environment.GetEnvironmentVariable(pair.Key)
                System.Environment.SetEnvironmentVariable(pair.Key, pair.Value)
            Next
        End If
        Dim worker As New Thread(
            Sub()
                Dim closer As New System.Windows.Forms.Timer With {.Interval = 200}
                Dim driver As FormDriver = Nothing
                Try
                    AddHandler closer.Tick, Sub() CloseMessageBoxes(driver)
                    closer.Start()
                    driver = New FormDriver(create())
                    driver.Form.Show()
                    driver.Pump()
                    body(driver)
                Catch ex As Exception
                    failure = ex
                Finally
                    closer.Stop()
                    If driver IsNot Nothing AndAlso Not driver.Form.IsDisposed Then driver.Form.Close()
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        Dim finished = worker.Join(TimeSpan.FromMinutes(3))
        For Each pair In saved
            System.Environment.SetEnvironmentVariable(pair.Key, pair.Value)
        Next
        Assert.True(finished, "The form did not finish within 3 minutes.")
        If failure IsNot Nothing Then Throw New Exception("The form failed: " & failure.Message, failure)
    End Sub

    Private Shared Sub CloseMessageBoxes(driver As FormDriver)
        For Each open As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
            If driver IsNot Nothing AndAlso open IsNot driver.Form AndAlso open.Modal Then
                Dim textField = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                driver.Messages.Add(If(textField IsNot Nothing, CStr(textField.GetValue(open)), open.Text))
                open.Close()
            End If
        Next
    End Sub

    ''' <summary>Handles the pending window messages.</summary>
    Public Sub Pump()
        For i = 1 To 5
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub

    Public Function Find(Of T As Control)(name As String) As T
        Return CType(Form.Controls.Find(name, True).First(), T)
    End Function

    ''' <summary>Clicks Next and returns the comment shown after the step.</summary>
    Public Function NextStep() As String
        Find(Of Button)("cmdNext").PerformClick()
        Pump()
        Return Find(Of Label)("lblComment").Text
    End Function

    ''' <summary>What the display shows: its image with the overlay drawn over it.</summary>
    Public Function Shown() As Bitmap
        Pump()
        Dim picture = Find(Of Control)("Display").Controls.OfType(Of PictureBox)().First()
        Return New Bitmap(picture.Image)
    End Function

    ''' <summary>Waits until the condition holds, handling window messages meanwhile.</summary>
    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            Assert.True(DateTime.Now < deadline, "Timed out waiting.")
            Pump()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>The sample images folder of the stand-in runtime.</summary>
    Public Shared ReadOnly Property ImagesFolder As String
        Get
            Return IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(FormDriver).Assembly.CodeBase).LocalPath), "Images")
        End Get
    End Property

    ''' <summary>Loads a sample image's gray levels, indexed (x, y).</summary>
    Public Shared Function GrayLevels(picture As Bitmap) As Integer(,)
        Dim levels(picture.Width - 1, picture.Height - 1) As Integer
        For y = 0 To picture.Height - 1
            For x = 0 To picture.Width - 1
                levels(x, y) = picture.GetPixel(x, y).G
            Next
        Next
        Return levels
    End Function
End Class
