Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Clicks buttons as a user does, answers the message boxes that follow, and records the folders
''' handed to explorer.exe.
''' </summary>
Friend Module Boxes

    ''' <summary>
    ''' Clicks button and returns each message box it showed as "caption|message", answering each
    ''' with answer. Waits up to waitMs for a first box, for handlers that show it after an Await.
    ''' </summary>
    Function Click(button As Button, Optional answer As DialogResult = DialogResult.OK, Optional waitMs As Integer = 0) As List(Of String)
        Dim shown As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    Dim message = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If message IsNot Nothing AndAlso answered.Add(box) Then
                        shown.Add(box.Text & "|" & CStr(message.GetValue(box)))
                        box.DialogResult = answer
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        button.PerformClick()
        Dim deadline = DateTime.Now.AddMilliseconds(waitMs)
        While shown.Count = 0 AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        timer.Dispose()
        Return shown
    End Function

    ''' <summary>
    ''' Puts an explorer.exe first on PATH that writes the folder it is asked to open into a file,
    ''' and returns that file's path.
    ''' </summary>
    Function RecordExplorer() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "lanvovex-explorer")
        Directory.CreateDirectory(dir)
        Dim record = Path.Combine(dir, "opened.txt")
        File.Delete(record)
        Dim script = Path.Combine(dir, "explorer.exe")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$*"" > """ & record & """" & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        If Not searchPath.StartsWith(dir & ":") Then
            Environment.SetEnvironmentVariable("PATH", dir & ":" & searchPath)
        End If
        Return record
    End Function

    ''' <summary>Waits up to five seconds for the recording explorer.exe and returns the folder.</summary>
    Function Opened(record As String) As String
        Dim deadline = DateTime.Now.AddSeconds(5)
        While Not File.Exists(record) AndAlso DateTime.Now < deadline
            Threading.Thread.Sleep(20)
        End While
        Threading.Thread.Sleep(50)
        Return If(File.Exists(record), File.ReadAllText(record).Trim(), Nothing)
    End Function
End Module
