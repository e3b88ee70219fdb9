' Languages: each one in the main window's list finds the program's texts in that language.
Public Class LanguageTests

    <Fact>
    Public Sub EachListedLanguageShowsTranslatedTexts()
        Dim english As String = Key_Manager.My.Resources.RestartApp
        Dim before As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            For Each language In Languages.Skip(1)
                Key_Manager.My.Application.ChangeUICulture(language.Value)
                Assert.NotEqual(english, Key_Manager.My.Resources.RestartApp)
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = before
        End Try
    End Sub

End Class
