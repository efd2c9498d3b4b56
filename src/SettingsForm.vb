' Drives a borderless settings window that styles its close button and four action buttons at load
' time. The buttons open or empty a Game folder beside the executable and open a save folder under
' Documents. Load sets a default language before calling ZmienJezykUI, so the button captions come
' from Lang.T rather than the English strings assigned just before. The gamefolder, cleaninstall
' and repairgame handlers each build the same Game path on their own. No state is kept between
' clicks apart from the controls themselves.
Imports System.IO

Public Class SettingsForm

    ''' <summary>
    ''' Replaces the four button captions with whatever Lang.T returns for each key under the
    ''' current Lang.Language. It must run after the literal Text assignments in Load, or those
    ''' would overwrite the translated captions.
    ''' </summary>
    Private Sub ZmienJezykUI()
        gamefolder.Text = Lang.T("btnGameFolder")
        cleaninstall.Text = Lang.T("btnCleanInstall")
        repairgame.Text = Lang.T("btnRepairGame")
        savefolder.Text = Lang.T("btnSaveFolder")
    End Sub

    Private Sub SettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Falls back to EN when no language has been chosen yet, so the ZmienJezykUI call at the
        ' end of Load has a language to look up.
        If String.IsNullOrEmpty(Lang.Language) Then
            Lang.Language = "EN"
        End If

        Me.Icon = My.Resources.iconprogram
        ' With no border the form has no system title bar, so btnClose is the form's own way to
        ' close the window.
        Me.FormBorderStyle = FormBorderStyle.None
        Me.BackgroundImage = My.Resources.panelsettings
        ' Only the close button uses this colour, as its resting background.
        Dim topBarColor As Color = Color.FromArgb(10, 15, 25)

        iconapp.Image = My.Resources.iconapp
        iconapp.SizeMode = PictureBoxSizeMode.StretchImage


        lblfromname.Text = My.Resources.usfrom
        lblfromname.Font = New Font("Orbitron", 12.0, FontStyle.Bold)
        lblfromname.ForeColor = Color.White
        ' Prefilled with the Windows account name of the user running the process.
        tbxusername.Text = Environment.UserName
        tbxusername.Font = New Font("Orbitron", 10.0, FontStyle.Bold)

        btnClose.FlatStyle = FlatStyle.Flat
        btnClose.FlatAppearance.BorderSize = 0
        btnClose.BackColor = topBarColor
        btnClose.FlatAppearance.MouseOverBackColor = Color.FromArgb(40, 0, 0) ' Ciemnoczerwony hover
        btnClose.FlatAppearance.MouseDownBackColor = Color.FromArgb(60, 0, 0)
        btnClose.ForeColor = Color.White
        btnClose.Text = "X"
        btnClose.Font = New Font("Segoe UI", 11, FontStyle.Bold)

      
        gamefolder.BackColor = Color.FromArgb(45, 45, 48)
        gamefolder.ForeColor = Color.White
        gamefolder.FlatStyle = FlatStyle.Flat
        gamefolder.FlatAppearance.BorderSize = 0
        gamefolder.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        gamefolder.Text = "Open Game Folder"
        ' Hovering lightens the button from 45,45,48 to 65,65,70, and leaving restores the base
        ' colour set above. The other three action buttons repeat this same pair of handlers.
        AddHandler gamefolder.MouseEnter, Sub(s, ea) gamefolder.BackColor = Color.FromArgb(65, 65, 70)
        AddHandler gamefolder.MouseLeave, Sub(s, ea) gamefolder.BackColor = Color.FromArgb(45, 45, 48)
  
        cleaninstall.BackColor = Color.FromArgb(45, 45, 48)
        cleaninstall.ForeColor = Color.White
        cleaninstall.FlatStyle = FlatStyle.Flat
        cleaninstall.FlatAppearance.BorderSize = 0
        cleaninstall.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        cleaninstall.Text = "Clear Install Files"
        AddHandler cleaninstall.MouseEnter, Sub(s, ea) cleaninstall.BackColor = Color.FromArgb(65, 65, 70)
        AddHandler cleaninstall.MouseLeave, Sub(s, ea) cleaninstall.BackColor = Color.FromArgb(45, 45, 48)

        repairgame.BackColor = Color.FromArgb(45, 45, 48)
        repairgame.ForeColor = Color.White
        repairgame.FlatStyle = FlatStyle.Flat
        repairgame.FlatAppearance.BorderSize = 0
        repairgame.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        repairgame.Text = "Repair The Game"
        AddHandler repairgame.MouseEnter, Sub(s, ea) repairgame.BackColor = Color.FromArgb(65, 65, 70)
        AddHandler repairgame.MouseLeave, Sub(s, ea) repairgame.BackColor = Color.FromArgb(45, 45, 48)

        savefolder.BackColor = Color.FromArgb(45, 45, 48)
        savefolder.ForeColor = Color.White
        savefolder.FlatStyle = FlatStyle.Flat
        savefolder.FlatAppearance.BorderSize = 0
        savefolder.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        savefolder.Text = "Game Saves Folder"
        ' Called here, after all four literal captions have been set, so the Lang.T results are
        ' the captions that remain.
        ZmienJezykUI()
        AddHandler savefolder.MouseEnter, Sub(s, ea) savefolder.BackColor = Color.FromArgb(65, 65, 70)
        AddHandler savefolder.MouseLeave, Sub(s, ea) savefolder.BackColor = Color.FromArgb(45, 45, 48)

    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub PanelTop_Paint(sender As Object, e As PaintEventArgs) Handles PanelTop.Paint

    End Sub

    Private Sub gamefolder_Click(sender As Object, e As EventArgs) Handles gamefolder.Click
        ' Resolves to a Game subfolder next to the running executable, for example <startup
        ' folder>\Game. Explorer is opened only if that folder already exists.
        Dim gameFolderPath As String = System.IO.Path.Combine(Application.StartupPath, "Game")
        If System.IO.Directory.Exists(gameFolderPath) Then
            System.Diagnostics.Process.Start("explorer.exe", gameFolderPath)
        Else
            MessageBox.Show("The 'Game' folder was not found!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cleaninstall_Click(sender As Object, e As EventArgs) Handles cleaninstall.Click
        Dim gameFolderPath As String = System.IO.Path.Combine(Application.StartupPath, "Game")
        If Not IO.Directory.Exists(gameFolderPath) Then
            MessageBox.Show("The game has not been installed yet", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Only the top level is listed here. Subfolders are removed recursively below, and the
        ' Game folder itself is kept.
        Dim Files As String() = IO.Directory.GetFiles(gameFolderPath)
        Dim Dirs As String() = IO.Directory.GetDirectories(gameFolderPath)

        ' An existing but empty Game folder is treated the same as a missing one.
        If Files.Length = 0 AndAlso Dirs.Length = 0 Then
            MessageBox.Show("The game has not been installed yet.", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Files are deleted before folders. An exception on any item stops the remaining
            ' deletions, leaves earlier ones in place, and shows its message.
            Try
                For Each file In Files
                    IO.File.Delete(file)
                Next

                For Each subDir As String In Dirs
                    IO.Directory.Delete(subDir, True)
                Next

                MessageBox.Show("The game installation has been removed.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("An error occurred while deleting files:" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub repairgame_Click(sender As Object, e As EventArgs) Handles repairgame.Click
        Dim gameFolderPath As String = System.IO.Path.Combine(Application.StartupPath, "Game")
        If Not IO.Directory.Exists(gameFolderPath) Then
            MessageBox.Show("The game has not been installed yet.", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim Files As String() = IO.Directory.GetFiles(gameFolderPath)
        Dim Dirs As String() = IO.Directory.GetDirectories(gameFolderPath)

        ' A missing Game folder and an empty one lead to the same message, while a non-empty
        ' folder shows nothing.
        If Files.Length = 0 AndAlso Dirs.Length = 0 Then
            MessageBox.Show("The game has not been installed yet.", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub savefolder_Click(sender As Object, e As EventArgs) Handles savefolder.Click

        Try

            ' Builds Documents\My Save\Saros for the current user. CreateDirectory also creates
            ' the My Save level if it is missing, so Explorer is opened on a folder that exists.
            Dim folderPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "My Save", "Saros")


            If Not Directory.Exists(folderPath) Then
                Directory.CreateDirectory(folderPath)
            End If

            System.Diagnostics.Process.Start("explorer.exe", folderPath)
        Catch ex As Exception
            MessageBox.Show("An error occurred while creating the folder:" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
