Imports System.Configuration
Imports System.Net
Imports System.Text

''' <summary>
''' The activation window as Program opens it, checking codes against the tests' own HttpListener
''' at the ActivationServer address in the tests' App.config.
''' </summary>
Public Class ActivateFormTests
    Implements IDisposable

    ''' <summary>
    ''' Check's listener binds to this same prefix, so the form's request reaches it; outside Check
    ''' nothing listens there, which CheckReportsAServerThatDoesNotAnswer relies on.
    ''' </summary>
    Private ReadOnly server As String = ConfigurationManager.AppSettings("ActivationServer")
    Private ReadOnly form As New activateForm()

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh English form that is
    ''' shown and ready for clicks and focus changes.
    ''' </summary>
    Public Sub New()
        Lang.Language = "EN"
        form.Show()
    End Sub

    ''' <summary>
    ''' Tests that switch to German would otherwise leave Lang set for the next test, since Lang's
    ''' language is shared by every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Lang.Language = "EN"
    End Sub

    ''' <summary>
    ''' Answers one request with status and body on the tests' server while code is checked, and
    ''' returns the message boxes and the raw address that was asked for.
    ''' </summary>
    Private Function Check(code As String, status As Integer, body As String, ByRef asked As String) As List(Of String)
        ' Stays Nothing if the form's request never reached the listener.
        Dim requested As String = Nothing
        Using listener As New HttpListener()
            listener.Prefixes.Add(server)
            listener.Start()
            ' Only the first request is answered; the continuation runs off the UI thread while
            ' Click pumps messages.
            listener.GetContextAsync().ContinueWith(
                Sub(t)
                    requested = t.Result.Request.HttpMethod & " " & t.Result.Request.RawUrl
                    Dim bytes = Encoding.UTF8.GetBytes(body)
                    t.Result.Response.StatusCode = status
                    t.Result.Response.OutputStream.Write(bytes, 0, bytes.Length)
                    t.Result.Response.Close()
                End Sub)
            form.activebox.Text = code
            ' The long wait covers the handler awaiting the server before it shows its box.
            Dim shown = Boxes.Click(form.btncheck, waitMs:=10000)
            ' requested is set before the response is written, so it is filled by the time the
            ' resulting box appears.
            asked = requested
            Return shown
        End Using
    End Function

    <Fact>
    Public Sub ShowsTheChosenLanguageAndAGrayPlaceholder()
        Lang.Language = "DE"
        Using german As New activateForm()
            german.Show()
            Assert.Equal("Prüfen", german.btncheck.Text)
            Assert.Equal("Code erhalten", german.btncode.Text)
            ' The caption is compared with Lang's German table rather than a literal.
            Assert.Equal(Lang.Translations("DE")("lblactivate"), german.lblactivate.Text)
            Assert.Equal("Codes haben folgendes Format:", german.lblformat.Text)

            ' Focusing the box clears the placeholder; leaving it empty restores the text in gray.
            Assert.Equal("TalveZo Launcher Activation Code", german.activebox.Text)
            german.ActiveControl = german.activebox
            Assert.Equal("", german.activebox.Text)
            german.ActiveControl = german.btncode
            Assert.Equal("TalveZo Launcher Activation Code", german.activebox.Text)
            Assert.Equal(Color.Gray, german.activebox.ForeColor)
        End Using
    End Sub

    <Fact>
    Public Sub CheckAsksForACodeBeforeAnyRequest()
        ' An empty box and the placeholder both count as no code, and no request is sent.
        For Each code In {"", "TalveZo Launcher Activation Code"}
            form.activebox.Text = code
            Assert.Equal({"Error|Please enter the activation code."}, Boxes.Click(form.btncheck, waitMs:=2000))
        Next
    End Sub

    <Fact>
    Public Sub CheckSendsTheEscapedCodeAndShowsTheRefusal()
        Dim asked As String = Nothing
        ' The code is trimmed, its inner space is escaped as %20, and the server's message follows
        ' "Invalid code:" with no space.
        Dim shown = Check(" AAAA-BBBB CCCC ", 200, "{""status"":""error"",""message"":""code refused""}", asked)
        Assert.Equal("GET /activate/AAAA-BBBB%20CCCC", asked)
        Assert.Equal({"Error|Invalid code:code refused"}, shown)
    End Sub

    <Fact>
    Public Sub CheckReportsAnHttpErrorStatus()
        ' A 500 status with an empty body gives the connection box, not the refusal box.
        Dim shown = Check("AAAA-BBBB-CCCC", 500, "", Nothing)
        Assert.Equal({"Connection Error|Failed to connect to the server. Please try again later."}, shown)
    End Sub

    <Fact>
    Public Sub CheckReportsAServerThatDoesNotAnswer()
        ' Nothing listens here, so the failure text ends with a system message that varies, and
        ' only its prefix and presence are checked.
        form.activebox.Text = "AAAA-BBBB-CCCC"
        Dim shown = Boxes.Click(form.btncheck, waitMs:=10000)
        Assert.Single(shown)
        Assert.StartsWith("Error|An error occurred:", shown(0))
        Assert.True(shown(0).Length > "Error|An error occurred:".Length)
    End Sub

    <Fact>
    Public Sub CloseAsksFirstAndClosesOnlyOnYes()
        ' No keeps the form open.
        Assert.Equal("Confirm Exit", Boxes.Click(form.btnclose, DialogResult.No).Single().Split("|"c)(0))
        Assert.False(form.IsDisposed)
        Boxes.Click(form.btnclose, DialogResult.Yes)
        Assert.True(form.IsDisposed)
    End Sub
End Class
