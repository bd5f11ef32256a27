Imports System.Reflection
Imports System.Windows.Forms
Imports Speaker
Imports Xunit

''' <summary>
''' The About box and the error notice that its License button opens.
''' </summary>
Public Class AboutBoxTests

    ''' <summary>
    ''' Searches nested controls too and takes the first match, so a missing name throws and fails
    ''' the test.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Runs the action, which opens a form of type F modally, and clicks the named button of that
    ''' form once it shows.
    ''' </summary>
    Private Shared Function ClickWhenShown(Of F As Form)(button As String, action As Action) As F
        Dim seen As F = Nothing
        ' A Windows Forms timer ticks on the message loop that ShowDialog runs, so its handler can
        ' reach the dialog while action() is still blocked in it.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' Takes the newest open form of type F and waits until it is visible before
                ' clicking.
                Dim open = Application.OpenForms.OfType(Of F)().LastOrDefault()
                If open IsNot Nothing AndAlso open.Visible Then
                    ' Stopping first means each call sends exactly one click.
                    timer.Stop()
                    seen = open
                    Find(Of Button)(open, button).PerformClick()
                End If
            End Sub
        timer.Start()
        action()
        timer.Dispose()
        ' Stays Nothing if no matching form ever showed, which callers assert against.
        Return seen
    End Function

    <Fact>
    Public Sub LoadFillsLabelsFromTheRunningProgram()
        ' When there is no entry assembly, the assembly that defines the About box supplies the
        ' expected values.
        Dim program As Assembly = If(Assembly.GetEntryAssembly(), GetType(About_AlphaSpeaker).Assembly)
        Dim product = program.GetCustomAttribute(Of AssemblyProductAttribute)()
        Using box As New About_AlphaSpeaker()
            box.Show()
            ' A program without a product attribute is expected to show an empty product label.
            Assert.Equal(If(product Is Nothing, "", product.Product), Find(Of Label)(box, "LabelProductName").Text)
            Assert.Equal("Version " & program.GetName().Version.ToString(), Find(Of Label)(box, "LabelVersion").Text)
            Assert.StartsWith("About ", box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LicenseButtonOpensTheNotice()
        Using box As New About_AlphaSpeaker()
            box.Show()
            ' The License click blocks until the helper presses OK on the notice.
            Dim notice = ClickWhenShown(Of Dialog1)("OK_Button", Sub() Find(Of Button)(box, "Button1").PerformClick())
            Assert.NotNull(notice)
            Assert.NotNull(Find(Of PictureBox)(notice, "PictureBox1").Image)
        End Using
    End Sub

    <Fact>
    Public Sub NoticeButtonsSetTheResultAndClose()
        Using notice As New Dialog1()
            Dim result As DialogResult
            ' A modal form is hidden, not disposed, when it closes, so the same instance is shown
            ' again below.
            ClickWhenShown(Of Dialog1)("OK_Button", Sub() result = notice.ShowDialog())
            Assert.Equal(DialogResult.OK, result)
            Assert.False(notice.Visible)
            ClickWhenShown(Of Dialog1)("Cancel_Button", Sub() result = notice.ShowDialog())
            Assert.Equal(DialogResult.Cancel, result)
            Assert.False(notice.Visible)
        End Using
    End Sub
End Class
