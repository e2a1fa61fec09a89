''' <summary>
''' The script class for SQL Server 2000 (major version 8). SQL-DMO is COM and can't be had here,
''' and ClassPremissionScriptSMO does the same work, so this is that class under the name the form
''' uses for version 8.
''' </summary>
Public Class ClassPremissionScriptDMO
    Inherits ClassPremissionScriptSMO
End Class
