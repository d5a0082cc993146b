Imports App

Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The licence check: an unregistered copy whose trial has expired does not start.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim security As New SecurityManager
            If Not security.IsRegisteredApplication() AndAlso security.IsApplicationExpired() Then
                MsgBox("This copy is not activated and its trial has expired.", MsgBoxStyle.Critical, Database.DialogTitle)
                e.Cancel = True
            End If
        End Sub

    End Class

End Namespace
