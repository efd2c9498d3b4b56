''' <summary>
''' Lang.T returns the current language's text only for an exact-case key and language code, and
''' otherwise returns the key unchanged.
''' </summary>
Public Class LangTests

    <Fact>
    Public Sub TGivesTheTextOrElseTheKeyItself()
        Try
            Lang.Language = "PL"
            Assert.Equal("Graj", Lang.T("btnPlay"))
            Assert.Equal("btnplay", Lang.T("btnplay"))

            Lang.Language = "pl"
            Assert.Equal("btnPlay", Lang.T("btnPlay"))
        Finally
            Lang.Language = "EN"
        End Try
    End Sub
End Class
