Namespace My

    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Generate_SQL_Permissions.FormGenerateSQLpermissions
        End Sub
    End Class
End Namespace
