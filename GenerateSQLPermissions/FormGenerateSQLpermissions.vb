' Connects to a SQL Server through SMO, lists its databases and the logins mapped into a chosen
' database, then writes a permissions script for the chosen logins to a .sql file. The steps must
' run in order. The Connect button runs updateDatabase, which rebuilds oServer with the chosen
' authentication and fills the database list. The database button runs updateLogin, which fills
' the login list from that connection. Generate copies the form's connection settings into one of
' two scripting objects, picked by the server's major version, and joins their scripts. Editing
' the server or database text clears the lists below it, so the earlier steps must be repeated.
Imports System
Imports System.IO
Imports System.Data.SqlTypes
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.SqlServer.Management
Imports System.ComponentModel
Imports Microsoft.SqlServer.Management.Smo
Imports ClassLibraryPermissionsScript

''' <summary>
''' Main window; every handler here runs on the UI thread, so server calls and script generation
''' block the form until they return.
''' </summary>
Public Class FormGenerateSQLpermissions
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


    Private Const SQL_HANDLE_ENV As Short = 1
    Private Const SQL_HANDLE_DBC As Short = 2
    Private Const SQL_ATTR_ODBC_VERSION As Integer = 200
    Private Const SQL_OV_ODBC3 As Integer = 3
    Private Const SQL_SUCCESS As Short = 0
    Private Const SQL_NEED_DATA As Short = 99
    Private Const DEFAULT_RESULT_SIZE As Short = 1024
    Private Const SQL_DRIVER_STR As String = "DRIVER=SQL SERVER"

    ''' <summary>
    ''' Set by the two authentication radio buttons and read by updateDatabase and
    ''' ButtonGenerate_Click; False (the default) means Windows authentication.
    ''' </summary>
    Private bSQLAuthentication As Boolean
    Private oServer As Smo.Server
    Private oDatabase As Smo.Database
    Private oLogin As Smo.Login
    Private oUser As Smo.User
    ''' <summary>
    ''' Major server version as text, set only after a successful connect; "8" routes generation to
    ''' the DMO object, and any other value, including Nothing before any connect, routes it to the
    ''' SMO object.
    ''' </summary>
    Private sServerVersion As String
    Private strOutputfile As String
    Private tCommand As String
    Private ErrMsg As String
    Private strSBPT2 As String
    ''' <summary>
    ''' Declared WithEvents so the eStatus handlers near the end of the class can copy each object's
    ''' progress text into the status bar.
    ''' </summary>
    Private WithEvents oClassPremissionScriptSMO As ClassPremissionScriptSMO
    Private WithEvents oClassPremissionScriptDMO As ClassPremissionScriptDMO
    Private Const ForReading As Integer = 1
    Private Const ForWriting As Integer = 2
    Private Const ForAppending As Integer = 8

    Private Declare Function SQLAllocHandle Lib "odbc32.dll" _
    (ByVal hType As Short, ByVal inputHandle As IntPtr, _
    ByRef outputHandle As IntPtr) As Short

    Private Declare Function SQLSetEnvAttr Lib "odbc32.dll" _
       (ByVal henv As IntPtr, _
        ByVal attribute As Integer, _
        ByVal valuePtr As IntPtr, _
        ByVal strLength As Integer) As Short

    Private Declare Function SQLBrowseConnect Lib "odbc32.dll" Alias _
       "SQLBrowseConnect" _
       (ByVal hconn As IntPtr, _
        ByVal inString As Text.StringBuilder, _
        ByVal inStringLength As Short, _
        ByVal outString As Text.StringBuilder, _
        ByVal outStringLength As Short, _
        ByRef outLengthNeeded As Short) As Short

    Private Declare Function SQLFreeHandle Lib "odbc32.dll" _
    (ByVal hType As Short, ByVal handle As IntPtr) As Short

    ''' <summary>
    ''' Creates both scripting objects once and an unconnected placeholder server, so oServer is not
    ''' Nothing before the first connect. A failed banner download is swallowed, so the form still
    ''' opens, just without the image.
    ''' </summary>
    Private Sub FormGenerateSQLpermissions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        oClassPremissionScriptSMO = New ClassPremissionScriptSMO
        oClassPremissionScriptDMO = New ClassPremissionScriptDMO

        oServer = New Smo.Server
        Try
            Dim wclient As System.Net.WebClient = New System.Net.WebClient
            Dim myBits As Byte() = wclient.DownloadData("https://www.vendor.example/images/sqlpermissionsad.gif")
            Dim bits As System.IO.MemoryStream = New System.IO.MemoryStream(myBits)
            Me.PictureBoxLink.Image = New Bitmap(bits)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Replaces oServer with a connection to the named server and fills the database list, with
    ''' "&lt;ALL&gt;" first and selected. Any failure is caught and reported here, and the list
    ''' stays empty.
    ''' </summary>
    Private Sub updateDatabase()

        Try

            ' The placeholder text counts as no server name; other text, even empty, is passed on
            ' to SMO and fails at Connect.
            If Trim(TextBoxSQLServer.Text) = "<Enter SQL Server>" Then
                MsgBox("Please enter a SQL Server name", MsgBoxStyle.Critical, "Melretro SQLpermissions")
                Exit Sub
            End If
            ListViewLogin.Items.Clear()
            ComboBoxDatabase.Items.Clear()
            ' The earlier server's connection is closed before the object is dropped.
            If Not oServer Is Nothing Then oServer.ConnectionContext.Disconnect()
            If Not oServer Is Nothing Then oServer = Nothing
            oServer = New Smo.Server(TextBoxSQLServer.Text)
            If bSQLAuthentication = True Then
                ' This check runs after oServer was replaced and the lists cleared, so an empty
                ' username also drops the previous connection.
                If txtUsername.Text.Trim = "" Then
                    MsgBox("Username can not be empty for SQL Server Authentication", MsgBoxStyle.Critical, "Melretro SQLpermissions")
                    Exit Sub
                End If
                oServer.ConnectionContext.LoginSecure = False
                oServer.ConnectionContext.Login = txtUsername.Text
                oServer.ConnectionContext.Password = txtPassword.Text
            Else
                oServer.ConnectionContext.LoginSecure = True
            End If

            ' Connect throws on a bad name or credentials; the Catch below shows the message and
            ' stack trace.
            oServer.ConnectionContext.Connect()

            ' The field oDatabase is the loop variable, so it is left on the last database in the
            ' collection.
            For Each oDatabase In oServer.Databases
                ComboBoxDatabase.Items.Add(oDatabase.Name)

            Next

            strSBPT2 = "Status"
            StatusBarPanel2.Text = strSBPT2
            ' Turning Sorted on orders the names once; turning it off again lets the Insert below
            ' keep "<ALL>" at index 0 rather than having the list order it among the names.
            ComboBoxDatabase.Sorted = True
            ComboBoxDatabase.Sorted = False
            ComboBoxDatabase.Items.Insert(0, "<ALL>")
            ComboBoxDatabase.SelectedItem = ComboBoxDatabase.Items(0)
            ' Only the major number is kept, e.g. a server reporting 8.0 gives "8" and selects the
            ' DMO path in ButtonGenerate_Click.
            sServerVersion = CStr(oServer.ConnectionContext.ServerVersion.Major)
            MsgBox("Server Connected", MsgBoxStyle.Information, "Melretro SQLpermissions")

        Catch ex As Exception
            TextBoxSQLServer.Focus()
            StatusBarPanel2.Text = "Error connection to server"
            ErrMsg = ex.Message & vbCrLf & ex.StackTrace
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "Melretro SQLpermissions")
        Finally
            ' Runs after the Catch too, so the error text set there is cleared as soon as the
            ' message box closes.
            StatusBarPanel2.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Fills the login list for the chosen database. "&lt;ALL&gt;" lists every server login; a
    ''' named database lists only logins that a non-system user in that database maps to. Each login
    ''' is compared with every user, so the work grows with logins times users.
    ''' </summary>
    Private Sub updateLogin()

        Dim DatabaseHasUser As Boolean = False

        Try

            Dim strDatabase As String = ComboBoxDatabase.Text
            ListViewLogin.Items.Clear()
            ' After a server text edit oServer is an unconnected placeholder, so this stops until
            ' Connect is pressed again.
            If Not oServer.ConnectionContext.IsOpen Then
                MsgBox("Please connect to a SQL server.", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If
            If strDatabase = "<ALL>" Then
                DatabaseHasUser = True
                For Each oLogin In oServer.Logins
                    ListViewLogin.Items.Add(oLogin.Name)
                Next
            Else
                For Each oLogin In oServer.Logins
                    ' Looked up by name on each login pass; the result is the same each time.
                    oDatabase = oServer.Databases.Item(strDatabase)
                    ' A database that is not on the server gives Nothing, which leaves
                    ' DatabaseHasUser False.
                    If oDatabase Is Nothing OrElse oDatabase.IsAccessible = True Then
                        If Not oDatabase Is Nothing Then
                            DatabaseHasUser = True
                            For Each oUser In oDatabase.Users
                                If oUser.IsSystemObject = False Then
                                    ' Matches on the user's login name, e.g. a login "app" mapped
                                    ' to a database user "appuser" is listed under "app".
                                    If oUser.Login = oLogin.Name Then
                                        ListViewLogin.Items.Add(oLogin.Name)
                                    End If
                                End If
                            Next
                        End If
                    Else
                        ' An inaccessible database stops the whole listing; the list stays empty
                        ' and no "<ALL>" entry is added.
                        DatabaseHasUser = True
                        MsgBox("Database " & strDatabase & " is not accessable", MsgBoxStyle.Critical, "Melretro SQLpermissions")
                        Exit Sub
                    End If

                Next
            End If


            strSBPT2 = "Status"
            StatusBarPanel2.Text = strSBPT2
            If DatabaseHasUser Then
                ' Sorting before the insert keeps "<ALL>" at index 0, which ButtonGenerate_Click
                ' reads as the choice of all logins and skips in its loop.
                ListViewLogin.Sort()
                ListViewLogin.Items.Insert(0, "<ALL>")
                ListViewLogin.Items(0).Selected = True
                ListViewLogin.Refresh()
            Else
                ' Reached only when "<ALL>" is not chosen and the database is not on the server,
                ' or the server has no logins to loop over.
                MsgBox("Please make sure you have enter a valid database for the Server", MsgBoxStyle.Critical, "Melretro SQLpermissions")
            End If

        Catch ex As Exception
            TextBoxSQLServer.Focus()
            strSBPT2 = "Error during enumerate Users or Logins"
            StatusBarPanel2.Text = strSBPT2
            ErrMsg = ex.Message & vbCrLf & ex.StackTrace
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "Melretro SQLpermissions")

        Finally
            StatusBarPanel2.Text = ""
        End Try
    End Sub

    Private Sub FormGenerateSQLpermissions_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        oClassPremissionScriptSMO = Nothing
        oClassPremissionScriptDMO = Nothing

        If Not oServer Is Nothing Then oServer = Nothing
    End Sub

    Private Sub PictureBoxLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxLink.Click
        System.Diagnostics.Process.Start("IExplore.exe", "http://www.vendor.example")
    End Sub
    ''' <summary>
    ''' Selects Windows authentication: the credential boxes are disabled, and updateDatabase then
    ''' sets LoginSecure.
    ''' </summary>
    Private Sub RBAuthentication1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBAuthentication1.CheckedChanged
        txtUsername.Enabled = False
        txtPassword.Enabled = False
        bSQLAuthentication = False
    End Sub

    ''' <summary>
    ''' Selects SQL Server authentication: updateDatabase then requires a username and passes both
    ''' boxes as credentials.
    ''' </summary>
    Private Sub RBAuthentication2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBAuthentication2.CheckedChanged
        txtUsername.Enabled = True
        txtPassword.Enabled = True
        bSQLAuthentication = True
    End Sub

    Private Sub MenuItemAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAbout.Click
        Dim aboutdialog As New FormAbout

        aboutdialog.ShowDialog()

    End Sub

    Private Sub MenuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExit.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Opens the guide beside the executable through the shell's file association; Win32Exception
    ''' covers a missing PDF handler, and any other error is ignored.
    ''' </summary>
    Private Sub MenuItemContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemContents.Click
        Try
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\SQLpermissions Quick Start.pdf")
        Catch ex As System.ComponentModel.Win32Exception
            ErrMsg = "No application is associated with this file format.  Please install PDF Reader."
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "Melretro SQLpermissions")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ButtonSQLBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSQLBrowse.Click
        Try
            ' Setting TextBoxSQLServer.Text also fires its TextChanged handler, which drops any
            ' existing connection and clears both lists.
            If FormSelectSQLServer.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBoxSQLServer.Text = FormSelectSQLServer.m_SelectedServer
            End If
        Catch ex As Exception
            ErrMsg = ex.Message & vbCrLf & ex.StackTrace
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "Melretro SQLpermissions")
        End Try

    End Sub

    Private Sub ButtonSelectServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectServer.Click
        LoadingCircleServer.Active = True
        updateDatabase()
        LoadingCircleServer.Active = False
    End Sub

    Private Sub ButtonSelectDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectDatabase.Click
        LoadingCircleDatabase.Active = True
        updateLogin()
        LoadingCircleDatabase.Active = False

    End Sub

    ''' <summary>
    ''' Builds one script from the scripting object matching the server version, appends a notice,
    ''' and saves it to the file picked in the dialog, optionally opening it in Notepad.
    ''' </summary>
    Private Sub ButtonGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGenerate.Click

        Dim i As Integer
        Dim xScript As String
        Dim xSinglePermissionScript As String
        Try
            ' Zero items means no database was listed since the last server or database text
            ' change.
            If ListViewLogin.Items.Count > 0 Then
                ButtonGenerate.Enabled = False
                LoadingCircleGenerate.Active = True
                ' Reloads settings so a folder chosen through MenuItem3 is used as the dialog's
                ' start folder.
                My.Settings.Reload()

                SaveFileDialog.Filter = "sql files (*.sql)|*.sql|All files (*.*)|*.*"
                SaveFileDialog.DefaultExt = ".sql"
                SaveFileDialog.InitialDirectory = My.Settings.DefaultFilePath
                SaveFileDialog.FileName = "SQLPermission.sql"
                Dim dr As DialogResult = SaveFileDialog.ShowDialog

                ' Exit Sub skips the reset at the end of the method, so the circle and button are
                ' reset here.
                If dr = DialogResult.Cancel Then
                    LoadingCircleGenerate.Active = False
                    ButtonGenerate.Enabled = True
                    Exit Sub
                End If

                If sServerVersion = "8" Then
                    ' Connection settings come from the form's current controls, not from oServer,
                    ' so the scripting object makes its own connection.
                    oClassPremissionScriptDMO.SQLAuthentication = bSQLAuthentication
                    oClassPremissionScriptDMO.Username = txtUsername.Text
                    oClassPremissionScriptDMO.Password = txtPassword.Text
                    oClassPremissionScriptDMO.Server = TextBoxSQLServer.Text
                    oClassPremissionScriptDMO.Database = ComboBoxDatabase.Text
                    strOutputfile = SaveFileDialog.FileName
                    xScript = ""
                    ' When "<ALL>" is selected, that text is passed as the login and any other
                    ' selected rows are ignored.
                    If ListViewLogin.Items(0).Selected = True Then
                        oClassPremissionScriptDMO.Login = ListViewLogin.Items(0).Text
                        Application.DoEvents()
                        xSinglePermissionScript = oClassPremissionScriptDMO.GenerateScript()
                        ' An empty script ends the run without writing a file, resetting the
                        ' button and circle first because Exit Sub skips the reset at the end.
                        If xSinglePermissionScript = "" Then
                            LoadingCircleGenerate.Active = False
                            ButtonGenerate.Enabled = True
                            Exit Sub
                        Else
                            xScript = xSinglePermissionScript
                        End If
                    Else
                        'start at one to skip the fake user that has been created to show all logins
                        For i = 1 To ListViewLogin.Items.Count - 1
                            If ListViewLogin.Items(i).Selected = True Then
                                oClassPremissionScriptDMO.Login = ListViewLogin.Items(i).Text
                                oClassPremissionScriptDMO.Database = ComboBoxDatabase.Text
                                Application.DoEvents()
                                xSinglePermissionScript = oClassPremissionScriptDMO.GenerateScript()
                                If xSinglePermissionScript = "" Then
                                    LoadingCircleGenerate.Active = False
                                    ButtonGenerate.Enabled = True
                                    Exit Sub
                                Else
                                    ' Each script is preceded by a line break, e.g. selecting rows
                                    ' 2 and 5 gives line break, script 2, line break, script 5.
                                    xScript = xScript & vbCrLf & xSinglePermissionScript
                                End If
                            End If
                        Next i
                    End If
                Else
                    ' Same sequence as the DMO branch above, for any server version other than
                    ' "8".
                    oClassPremissionScriptSMO.SQLAuthentication = bSQLAuthentication
                    oClassPremissionScriptSMO.Username = txtUsername.Text
                    oClassPremissionScriptSMO.Password = txtPassword.Text
                    oClassPremissionScriptSMO.Server = TextBoxSQLServer.Text
                    oClassPremissionScriptSMO.Database = ComboBoxDatabase.Text
                    strOutputfile = SaveFileDialog.FileName
                    xScript = ""
                    If ListViewLogin.Items(0).Selected = True Then
                        oClassPremissionScriptSMO.Login = ListViewLogin.Items(0).Text
                        Application.DoEvents()
                        xSinglePermissionScript = oClassPremissionScriptSMO.GenerateScript()
                        If xSinglePermissionScript = "" Then
                            LoadingCircleGenerate.Active = False
                            ButtonGenerate.Enabled = True
                            Exit Sub
                        Else
                            xScript = xSinglePermissionScript
                        End If
                    Else
                        'start at one to skip the fake user that has been created to show all logins
                        For i = 1 To ListViewLogin.Items.Count - 1
                            If ListViewLogin.Items(i).Selected = True Then
                                oClassPremissionScriptSMO.Login = ListViewLogin.Items(i).Text
                                oClassPremissionScriptSMO.Database = ComboBoxDatabase.Text
                                Application.DoEvents()
                                xSinglePermissionScript = oClassPremissionScriptSMO.GenerateScript()
                                If xSinglePermissionScript = "" Then
                                    LoadingCircleGenerate.Active = False
                                    ButtonGenerate.Enabled = True
                                    Exit Sub
                                Else
                                    xScript = xScript & vbCrLf & xSinglePermissionScript
                                End If
                            End If
                        Next i
                    End If
                End If

                ' The notice is appended after all login scripts, so it always ends the file.
                xScript = xScript & vbCrLf & _
                    "/*** WARNING: SQLpermssions is freeware - use it at your own risk. ***/" & vbCrLf & _
                    "/*** There are potential security issues with copying logins and permissions ***/" & vbCrLf & _
                    "/*** from one SQL Server to another. By using SQLpermissions, you acknowledge ***/" & vbCrLf & _
                    "/*** and knowingly accept these risks. It is recommended that users take steps ***/" & vbCrLf & _
                    "/*** to thoroughly evaluate the necessity of replicating logins and permissions ***/" & vbCrLf & _
                    "/*** before using this tool. Melretro shall not be liable for any damages you may ***/" & vbCrLf & _
                    "/*** sustain by using this tool, whether direct, indirect, special, incidental ***/" & vbCrLf & _
                    "/*** or consequential, even if it has been advised of the possibility of such damages.***/"
                'For SQL 2005, this check is added in the scripting routine (as it happens for a complete database), 
                'but we also have to check every enforcement line (as it is happening to the selected user only) to avoid replicating
                'password complexity check to the target server
                xScript = xScript.Replace("CHECK_POLICY=ON", " CHECK_POLICY=ON ")
                ' Both forms get a space on each side, e.g. "CHECK_POLICY=OFF," becomes "
                ' CHECK_POLICY=OFF ,"; the ON replacement cannot touch OFF text because
                ' "CHECK_POLICY=OFF" does not contain "CHECK_POLICY=ON".
                xScript = xScript.Replace("CHECK_POLICY=OFF", " CHECK_POLICY=OFF ")
                Application.DoEvents()

                ' Each login's script starts with a line break, so the error text of any login is
                ' looked for anywhere in the script. InStr gives 0 when the text is absent.
                If InStr(xScript, "Error occurred: ") > 0 Then
                    ' The whole script, error text included, goes into the message box and nothing
                    ' is written to disk.
                    MsgBox(xScript, MsgBoxStyle.Critical, "Error")
                Else
                    StatusBarPanel2.Text = "Script Complete"
                    Dim objWriter As IO.StreamWriter
                    ' open file
                    objWriter = System.IO.File.CreateText(strOutputfile)
                    Try
                        ' write data
                        objWriter.WriteLine(xScript)
                    Finally
                        ' close file, also when writing fails
                        objWriter.Close()
                    End Try

                    ' open file in Notepad
                    If CheckBoxNotepad.Checked = True Then
                        strSBPT2 = "Launching notepad"
                        StatusBarPanel2.Text = strSBPT2
                        ' The path is wrapped in quotes so folders with spaces reach Notepad as
                        ' one argument; Shell starts it and returns at once.
                        tCommand = "notepad """ & strOutputfile & """"
                        Call Shell(tCommand, AppWinStyle.NormalFocus)
                    End If

                End If
                ' Clears "Script Complete" as soon as the file is written or the error box closes.
                StatusBarPanel2.Text = ""

            Else
                MsgBox("Please select a database and user account.", MsgBoxStyle.Information, "Warning")
            End If
        Catch ex As Exception
            ' Resets the controls here; the same reset below then runs again after the Catch.
            LoadingCircleGenerate.Active = False
            ButtonGenerate.Enabled = True
            TextBoxSQLServer.Focus()
            StatusBarPanel2.Text = "Error during generate permissions"
            ErrMsg = ex.Message & vbCrLf & ex.StackTrace
            MsgBox(ErrMsg, MsgBoxStyle.Critical, "Melretro SQLpermissions")
        End Try
        ' Reached after normal completion and after the Catch, but not after the Exit Sub paths,
        ' which reset these themselves.
        LoadingCircleGenerate.Active = False
        ButtonGenerate.Enabled = True

    End Sub

    ''' <summary>
    ''' Raised by the DMO object while GenerateScript runs.
    ''' </summary>
    Private Sub oClassPremissionScriptDMO_eStatus(ByVal sStatus As String) Handles oClassPremissionScriptDMO.eStatus
        StatusBarPanel2.Text = sStatus
    End Sub

    ''' <summary>
    ''' Raised by the SMO object while GenerateScript runs.
    ''' </summary>
    Private Sub oClassPremissionScriptSMO_eStatus(ByVal sStatus As String) Handles oClassPremissionScriptSMO.eStatus
        StatusBarPanel2.Text = sStatus
    End Sub

    Private Sub TextBoxSQLServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSQLServer.TextChanged
        ' Any edit disconnects oServer, replaces it with an unconnected object and clears both
        ' lists, so logins from the previous server cannot be scripted until Connect is pressed
        ' again. oServer is still Nothing when the designer sets the first text.
        If Not oServer Is Nothing Then oServer.ConnectionContext.Disconnect()
        oServer = New Smo.Server
        ' Setting this text also fires ComboBoxDatabase_TextChanged, which clears the login list
        ' once more.
        ComboBoxDatabase.Text = "<Enter Database>"
        ComboBoxDatabase.Items.Clear()
        ListViewLogin.Items.Clear()
    End Sub


    ''' <summary>
    ''' Any change of database text, typed or selected, empties the login list, so the database
    ''' button must be pressed again before Generate will script anything.
    ''' </summary>
    Private Sub ComboBoxDatabase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDatabase.TextChanged
        ListViewLogin.Items.Clear()

    End Sub

    ''' <summary>
    ''' Picks the folder the save dialog starts in; Cancel keeps the stored path, and an OK choice
    ''' is saved so later runs start there.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        My.Settings.Reload()
        FolderBrowserDialog.SelectedPath = My.Settings.DefaultFilePath
        FolderBrowserDialog.Description = "Save my scripts in this folder:"
        Dim dr As DialogResult = FolderBrowserDialog.ShowDialog

        If dr = DialogResult.Cancel Then
            Exit Sub
        End If

        My.Settings.DefaultFilePath = FolderBrowserDialog.SelectedPath
        My.Settings.Save()

    End Sub

    Private Sub MenuItemSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSupport.Click
        System.Diagnostics.Process.Start("IExplore.exe", "http://www.vendor.example/Products/SQLpermissions/FAQ.aspx")
    End Sub
End Class
