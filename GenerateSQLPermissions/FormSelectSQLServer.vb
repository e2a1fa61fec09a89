''' <summary>
''' Browse dialog: lists the available SQL Server instances. OK hands the chosen one back in
''' m_SelectedServer.
''' </summary>
Public Class FormSelectSQLServer
    Public m_SelectedServer As String

    Private Sub FormSelectSQLServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each oRow As DataRow In Microsoft.SqlServer.Management.Smo.SmoApplication.EnumAvailableSqlServers().Rows
            ListBoxServers.Items.Add(oRow("Name"))
        Next
        If ListBoxServers.Items.Count > 0 Then ListBoxServers.SelectedIndex = 0
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        m_SelectedServer = ListBoxServers.Text
    End Sub
End Class
