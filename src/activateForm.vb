' Shows an activation dialog where the user types a code, which is checked against a server named
' by the ActivationServer app setting; when the server accepts it, the page it returns opens in
' the browser. The Load handler styles every control, puts placeholder text in activebox, and
' wires the Enter/Leave placeholder handlers and the Check click handler. It then calls
' ZmienJezykUI to apply label texts. placeholderText is shared state: the Enter/Leave handlers
' swap it in and out, and btncheck_Click treats it as an empty entry.
Imports System.Net.Http
Imports Newtonsoft.Json
Public Class activateForm
    Inherits Form


    ''' <summary>
    ''' Captured from Lang.Language when the form is constructed; Load writes it back.
    ''' </summary>
    Private CurrentLanguage As String = Lang.Language
    Private placeholderText As String
    Private baseColor As Color = Color.FromArgb(10, 15, 25)
    ''' <summary>
    ''' Reapplies button and label texts through Lang.T and resets activebox to the gray
    ''' placeholder, so any typed code is discarded; placeholderText must already be set before this
    ''' runs, as Load ensures.
    ''' </summary>
    Public Sub ZmienJezykUI()

        btncheck.Text = Lang.T("btncheck")
        btncode.Text = Lang.T("btncode")
        lblactivate.Text = Lang.T("lblactivate")
        lblformat.Text = Lang.T("lblformat")
        activebox.Text = placeholderText
        activebox.ForeColor = Drawing.Color.Gray
    End Sub
    ''' <summary>
    ''' Shared hover highlight for both buttons.
    ''' </summary>
    Private Sub btn_MouseEnter(sender As Object, e As EventArgs) Handles btncheck.MouseEnter, btncode.MouseEnter
        Dim btn = DirectCast(sender, Button)
        btn.BackColor = Color.FromArgb(80, 80, 80)
    End Sub

    ''' <summary>
    ''' Restores each button's own base color, which must stay equal to the values Load assigns (30
    ''' for btncheck, 60 for btncode); any other sender keeps the hover color.
    ''' </summary>
    Private Sub btn_MouseLeave(sender As Object, e As EventArgs) Handles btncheck.MouseLeave, btncode.MouseLeave
        Dim btn = DirectCast(sender, Button)
        If btn Is btncheck Then btn.BackColor = Color.FromArgb(30, 30, 30)
        If btn Is btncode Then btn.BackColor = Color.FromArgb(60, 60, 60)
    End Sub
    Private Sub PlaceholderEnter(sender As Object, e As EventArgs)
        ' Clears the box only while it still shows the placeholder, so real input survives focus
        ' changes.
        If activebox.Text = placeholderText Then
            activebox.Text = ""
            activebox.ForeColor = Color.White
        End If
    End Sub
    Private Sub PlaceholderLeave(sender As Object, e As EventArgs)
        ' Whitespace-only input counts as empty and gets the placeholder back.
        If String.IsNullOrWhiteSpace(activebox.Text) Then
            activebox.Text = placeholderText
            activebox.ForeColor = Color.Gray
        End If
    End Sub
    Public Sub activateForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.iconprogram
        Lang.Language = CurrentLanguage

        gamebox.Image = My.Resources.gamebox
        gamebox.SizeMode = PictureBoxSizeMode.StretchImage

        Me.ActiveControl = btncheck

        ' Attached here rather than through Handles, so the check exists only after Load has run;
        ' attaching it a second time would run the check twice per click.
        AddHandler btncheck.Click, AddressOf btncheck_Click
        With btncheck
            .FlatStyle = FlatStyle.Flat
            .FlatAppearance.BorderSize = 0
            .BackColor = Color.FromArgb(30, 30, 30)
            .ForeColor = Color.White
            .Font = New Font("Orbitron", 10, FontStyle.Bold)
            .Cursor = Cursors.Hand
            .Text = "Check"
        End With
        With btncode
            .FlatStyle = FlatStyle.Flat
            .FlatAppearance.BorderSize = 0
            .BackColor = Color.FromArgb(60, 60, 60)
            .ForeColor = Color.White
            .Font = New Font("Orbitron", 10, FontStyle.Bold)
            .Cursor = Cursors.Hand
            .Text = "Get Code"
        End With

        ' Set before the box is filled so the Enter/Leave handlers and btncheck_Click compare
        ' against the same string.
        placeholderText = "TalveZo Launcher Activation Code"
        activebox.Text = placeholderText
        activebox.ForeColor = Color.Gray


        gamename.Text = "Saros"
        gamename.BackColor = Color.Transparent
        gamename.ForeColor = Color.White
        gamename.Font = New Font("Orbitron", 20, FontStyle.Bold)

        lblactivate.Text = "Please enter your TalveZo Launcher Activation code." & vbCrLf & "A valid Internet connection is required."
        lblactivate.BackColor = Color.Transparent
        lblactivate.ForeColor = Color.White
        lblactivate.Font = New Font("Orbitron", 10, FontStyle.Bold)


        ' Alpha 180 of 255 makes the panel a translucent black layer over the form background.
        panelactive.BackColor = Color.FromArgb(180, 0, 0, 0)
        panelactive.BorderStyle = BorderStyle.None
        Me.Controls.Add(panelactive)

        activebox.Font = New Font("Orbitron", 11)
        activebox.BackColor = Color.FromArgb(50, 50, 50)
        activebox.BorderStyle = BorderStyle.FixedSingle


        lblformat.Text = "Code are formatted like:"
        lblformat.BackColor = Color.Transparent
        lblformat.ForeColor = Color.White
        lblformat.Font = New Font("Orbitron", 10, FontStyle.Bold)
        lblcode.Text = "AAAA-BBBB-CCCC" & vbCrLf & "AAAA-BBBB-CCCC-DDDD-EEEE"
        lblcode.BackColor = Color.Transparent
        lblcode.ForeColor = Color.WhiteSmoke
        lblcode.Font = New Font("Orbitron", 8, FontStyle.Bold)


        With btnclose
            .FlatStyle = FlatStyle.Flat
            .FlatAppearance.BorderSize = 0
            .BackColor = baseColor
            .FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 0, 0)
            .FlatAppearance.MouseDownBackColor = Color.FromArgb(60, 0, 0)
            .ForeColor = Color.White
            .Text = "X"
            .Font = New Font("Segoe UI", 11, FontStyle.Bold)
        End With

        ' placeholder
        AddHandler activebox.Enter, AddressOf PlaceholderEnter
        ' Wired after the placeholder is shown, so the first focus clears it.
        AddHandler activebox.Leave, AddressOf PlaceholderLeave
        ' Runs last, so its texts replace the English defaults assigned above.
        ZmienJezykUI()
    End Sub
    Private Sub activebox_TextChanged(sender As Object, e As EventArgs) Handles activebox.TextChanged

    End Sub
    Private Sub btncode_Click(sender As Object, e As EventArgs) Handles btncode.Click
        Process.Start("https://activation-host.example/Download/Saros-License/")
    End Sub
    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Dim result = MessageBox.Show("Are you sure you want to close the application?" & vbCrLf & "If you exit now, your installation progress will be lost and the activation process will be cancelled.",
                                 "Confirm Exit",
                                 MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

        ' Only an explicit Yes closes the form; No leaves it open.
        If result = DialogResult.Yes Then
            Me.Close()
        End If
    End Sub


    Private Sub gamebox_Click(sender As Object, e As EventArgs) Handles gamebox.Click

    End Sub
    Private Async Sub btncheck_Click(sender As Object, e As EventArgs)
        ' Surrounding spaces are removed before the empty and placeholder checks and never reach
        ' the server.
        Dim inputCode As String = activebox.Text.Trim()

        If String.IsNullOrEmpty(inputCode) OrElse inputCode = placeholderText Then
            MessageBox.Show("Please enter the activation code.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' The code is percent-encoded and appended directly to the setting value, so "AB C"
        ' becomes "AB%20C"; the setting must therefore end exactly where the code belongs.
        Dim url As String = Configuration.ConfigurationManager.AppSettings("ActivationServer") & Uri.EscapeDataString(inputCode)

        ' A fresh client per click, disposed when the request finishes or fails.
        Using httpClient As New HttpClient()
            Try
                Dim response As HttpResponseMessage = Await httpClient.GetAsync(url)

                If response.IsSuccessStatusCode Then
                    Dim result As String = Await response.Content.ReadAsStringAsync()
                    ' The body must be a flat JSON object whose values are strings; anything else
                    ' throws during deserialization and lands in the Catch.
                    Dim jsonResponse As Dictionary(Of String, String) = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(result)

                    ' Success requires the status value to be exactly "ok", with matching case.
                    If jsonResponse.ContainsKey("status") AndAlso jsonResponse("status") = "ok" Then
                        Dim discountUri As Uri = Nothing
                        ' Only an absolute http or https address is opened; a relative path or
                        ' another scheme shows the error message instead.
                        If Uri.TryCreate(jsonResponse("discount_url"), UriKind.Absolute, discountUri) AndAlso
                           (discountUri.Scheme = Uri.UriSchemeHttps OrElse discountUri.Scheme = Uri.UriSchemeHttp) Then
                            MessageBox.Show("Code is valid! Redirecting to the discount page.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Process.Start(discountUri.AbsoluteUri)
                        Else
                            MessageBox.Show("The server returned an invalid discount page address.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    Else
                        ' The server's message text is appended without a space after the colon.
                        MessageBox.Show("Invalid code:" & jsonResponse("message"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    ' Any non-success HTTP status ends here without reading the body.
                    MessageBox.Show("Failed to connect to the server. Please try again later.", "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                ' Reports network failures, malformed JSON and absent response keys alike, showing
                ' only the exception message.
                MessageBox.Show("An error occurred:" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub
End Class
