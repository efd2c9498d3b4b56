''' <summary>
''' The settings window as Program opens it: its captions, and its four buttons on the Game folder
''' beside the executable and the saves folder.
''' </summary>
Public Class SettingsFormTests
    Implements IDisposable

    Private ReadOnly gameFolder As String = Path.Combine(Application.StartupPath, "Game")
    Private ReadOnly form As New SettingsForm()

    Public Sub New()
        Lang.Language = "EN"
        form.Show()
    End Sub

    ''' <summary>
    ''' Removing Game recursively lets each test start with no folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Lang.Language = "EN"
        If Directory.Exists(gameFolder) Then Directory.Delete(gameFolder, True)
    End Sub

    ''' <summary>
    ''' Nested files make clean prove it removes subfolders and give repair a non-empty game.
    ''' </summary>
    Private Sub Install()
        Directory.CreateDirectory(Path.Combine(gameFolder, "Data", "Maps"))
        File.WriteAllText(Path.Combine(gameFolder, "Saros.exe"), "game")
        File.WriteAllText(Path.Combine(gameFolder, "Data", "Maps", "map1.dat"), "map")
    End Sub

    <Fact>
    Public Sub OpensInTheChosenLanguageAndCloses()
        Lang.Language = "DE"
        Using german As New SettingsForm()
            german.Show()
            ' The title label is not translated, and the name box holds the OS user name.
            Assert.NotNull(german.BackgroundImage)
            Assert.NotNull(german.Icon)
            Assert.Equal("Settings", german.lblfromname.Text)
            Assert.Equal(Environment.UserName, german.tbxusername.Text)
            Assert.Equal("Spielordner öffnen", german.gamefolder.Text)
            Assert.Equal("Installationsdateien löschen", german.cleaninstall.Text)
            Assert.Equal("Spiel reparieren", german.repairgame.Text)
            Assert.Equal("Spielstände-Ordner", german.savefolder.Text)

            ' Close disposes at once, with no confirmation box, unlike the activation window.
            german.btnClose.PerformClick()
            Assert.True(german.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub OpenGameFolderReportsAMissingOneAndOpensAnExistingOne()
        ' The recorder is a shell script named explorer.exe first on PATH, so File.Exists(record)
        ' shows whether the form launched explorer.
        Dim record = Boxes.RecordExplorer()
        Assert.Equal({"Error|The 'Game' folder was not found!"}, Boxes.Click(form.gamefolder))
        Assert.False(File.Exists(record))

        Directory.CreateDirectory(gameFolder)
        ' Success shows no box; Opened waits up to five seconds for the recorded folder.
        Assert.Empty(Boxes.Click(form.gamefolder))
        Assert.Equal(gameFolder, Boxes.Opened(record))
    End Sub

    <Fact>
    Public Sub ClearInstallFilesDeletesEverythingInsideTheGameFolderOnly()
        ' The missing-folder message has no final period, while the empty-folder one does.
        Assert.Equal({"Message|The game has not been installed yet"}, Boxes.Click(form.cleaninstall))
        Assert.False(Directory.Exists(gameFolder))

        Directory.CreateDirectory(gameFolder)
        Assert.Equal({"Message|The game has not been installed yet."}, Boxes.Click(form.cleaninstall))
        Assert.True(Directory.Exists(gameFolder))

        Install()
        ' Clean empties Game but keeps the folder itself.
        Assert.Equal({"Success|The game installation has been removed."}, Boxes.Click(form.cleaninstall))
        Assert.True(Directory.Exists(gameFolder))
        Assert.Empty(Directory.GetFileSystemEntries(gameFolder))
    End Sub

    <Fact>
    Public Sub RepairTheGameReportsOnlyAMissingOrEmptyGame()
        Assert.Equal({"Message|The game has not been installed yet."}, Boxes.Click(form.repairgame))
        Directory.CreateDirectory(gameFolder)
        Assert.Equal({"Message|The game has not been installed yet."}, Boxes.Click(form.repairgame))

        Install()
        ' An installed game gives no box, and repair leaves the files in place.
        Assert.Empty(Boxes.Click(form.repairgame))
        Assert.True(File.Exists(Path.Combine(gameFolder, "Saros.exe")))
    End Sub

    <Fact>
    Public Sub GameSavesFolderCreatesAndOpensMySaveSaros()
        Dim mySave = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "My Save")
        Dim saros = Path.Combine(mySave, "Saros")
        ' These flags let cleanup remove only what the click created: all of My Save if it was
        ' new, else just its Saros subfolder.
        Dim hadMySave = Directory.Exists(mySave)
        Dim hadSaros = Directory.Exists(saros)
        Dim record = Boxes.RecordExplorer()
        Try
            Assert.Empty(Boxes.Click(form.savefolder))
            Assert.True(Directory.Exists(saros))
            Assert.Equal(saros, Boxes.Opened(record))
        Finally
            If Not hadMySave Then
                Directory.Delete(mySave, True)
            ElseIf Not hadSaros Then
                Directory.Delete(saros, True)
            End If
        End Try
    End Sub
End Class
