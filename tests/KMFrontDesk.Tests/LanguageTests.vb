' Languages: each one in the language menu finds the program's texts in that language.
Public Class LanguageTests

    <Fact>
    Public Sub EachListedLanguageShowsTranslatedTexts()
        Dim english As String = KM_Front_Desk.My.Resources.RestartApp
        Dim before As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            For Each language In modConstants.Languages.Skip(1)
                KM_Front_Desk.My.Application.ChangeUICulture(language.Value)
                Assert.NotEqual(english, KM_Front_Desk.My.Resources.RestartApp)
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = before
        End Try
    End Sub

End Class
