''' <summary>
''' The start: "settings" as the first argument opens SettingsForm, anything else activateForm. A
''' second argument is the language code for Lang.
''' </summary>
Module Program
    Sub Main(args As String())
        If args.Length > 1 Then
            Lang.Language = args(1)
        End If

        If args.Length > 0 AndAlso args(0) = "settings" Then
            Application.Run(New SettingsForm())
        Else
            Application.Run(New activateForm())
        End If
    End Sub
End Module
