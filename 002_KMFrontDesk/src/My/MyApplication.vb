Namespace My
Partial Friend Class MyApplication
	Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
		Try
			ReadSettings()
			' Runs before frmMain is created, so its resources load in this language.
			My.Application.ChangeUICulture(KMFrontDeskSettings.Language)
		Catch ex As Exception
			' Startup still continues, leaving the default UI culture.
			MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", " & "Exception: " & " ," & ex.Message)
		End Try
	End Sub

End Class
End Namespace
