''' <summary>
''' Builds T-SQL scripts that recreate a SQL Server login's permissions through SMO: the login
''' itself, its server role memberships and, per database, its user, its database and object
''' permissions, and its custom roles and memberships. Callers set the connection and target
''' properties, then call GeneratePermissions, which shows a status form, connects, turns a Login of
''' "&lt;ALL&gt;" into a list of logins and joins ScriptLogins, ScriptServerRoles and
''' ScriptPermissions for each one. The helpers share state through fields rather than parameters:
''' sLogin, sDatabase and sDBUser are overwritten while the loops run and restored afterwards, and
''' sDate stamps every header. ScriptPermissions can also be called alone with a Server;
''' ScriptLogins and ScriptServerRoles write to the status form without checking it, so they run
''' only inside GeneratePermissions. Each per-database part is also raised through eStatus as soon
''' as it is built.
''' </summary>
Public Class ClassPremissionScriptSMO

    ''' <summary>
    ''' Carries one database's header plus its script each time ScriptPermissions finishes a
    ''' database, so listeners get output before the whole run returns.
    ''' </summary>
    Public Event eStatus(ByVal sStatus As String)
    ''' <summary>
    ''' Created and shown at the start of GeneratePermissions and set back to Nothing at its end, on
    ''' success or failure.
    ''' </summary>
    Dim oformStatus As FormStatus
    ''' <summary>
    ''' Set from Now once per GeneratePermissions call and written into every header; a
    ''' ScriptPermissions call on its own uses whatever value is left from an earlier run.
    ''' </summary>
    Private sDate As String
    ''' <summary>
    ''' The user name looked up in each database's Users collection; both GeneratePermissions and
    ''' ScriptPermissions set it equal to the login name.
    ''' </summary>
    Private sDBUser As String
    Private sDBLogin As String
    ''' <summary>
    ''' Gathers "Server:" or "Database:" lines with the Err description found while walking roles;
    ''' Err is cleared after each line is added.
    ''' </summary>
    Private ErrStr As String

    'Variables for makeing a server connection
    Dim sServer As String
    ''' <summary>
    ''' Only when this is True and both Username and Password are non-empty are SQL credentials
    ''' given to SMO.
    ''' </summary>
    Dim bSQLAuthentication As Boolean
    Dim sUsername As String
    Dim sPassword As String
    Dim sDatabase As String
    ''' <summary>
    ''' The login to script, or "&lt;ALL&gt;"; GeneratePermissions replaces it with each login in
    ''' turn and restores it afterwards.
    ''' </summary>
    Dim sLogin As String

    Public Property Server() As String
        Get
            Return sServer
        End Get
        Set(ByVal value As String)
            sServer = value
        End Set
    End Property
    Public Property SQLAuthentication() As Boolean
        Get
            Return bSQLAuthentication
        End Get
        Set(ByVal value As Boolean)
            bSQLAuthentication = value
        End Set
    End Property
    Public Property Username() As String
        Get
            Return sUsername
        End Get
        Set(ByVal value As String)
            sUsername = value
        End Set
    End Property
    Public Property Password() As String
        Get
            Return sPassword
        End Get
        Set(ByVal value As String)
            sPassword = value
        End Set
    End Property
    ''' <summary>
    ''' Either a database name or "&lt;ALL&gt;"; the value also goes into the test connection
    ''' string's Initial Catalog.
    ''' </summary>
    Public Property Database() As String
        Get
            Return sDatabase
        End Get
        Set(ByVal value As String)
            sDatabase = value
        End Set
    End Property
    ''' <summary>
    ''' Either a login name or "&lt;ALL&gt;" to script several logins in one run.
    ''' </summary>
    Public Property Login() As String
        Get
            Return sLogin
        End Get
        Set(ByVal value As String)
            sLogin = value
        End Set
    End Property

    ''' <summary>
    ''' Scripts the login named sLogin with IncludeIfNotExists, so the CREATE LOGIN sits behind an
    ''' existence check; each statement from SMO goes on its own line under a header that names the
    ''' server, login and sDate.
    ''' </summary>
    Private Function ScriptLogins(ByVal oServer As Microsoft.SqlServer.Management.Smo.Server) As String
        Dim strScript As String
        Application.DoEvents()
        oformStatus.lbStatus.Text = "Generate Script for " + sServer + " Login " + sLogin
        strScript = ""
        strScript = strScript + "/*********** Permissions Script for " + sServer + " Login " + sLogin + " Generated " + sDate + " ***************/" + vbCrLf
        strScript = strScript + vbCrLf
        strScript = strScript + vbCrLf
        strScript = strScript + "--Scripting Server Login (password is null) and Default Database" + vbCrLf
        strScript = strScript + vbCrLf
        Dim ologin As Microsoft.SqlServer.Management.Smo.Login
        ' An unknown name gives Nothing here, so the Script call below throws and
        ' GeneratePermissions catches it and returns "".
        ologin = oServer.Logins(sLogin)

        Dim sc As System.Collections.Specialized.StringCollection
        Dim s2 As System.Collections.Specialized.StringEnumerator

        Dim sScript As String
        Dim options As New Microsoft.SqlServer.Management.Smo.ScriptingOptions
        options.Default = True
        options.IncludeIfNotExists = True

        sc = ologin.Script(options)

        s2 = sc.GetEnumerator

        Do While s2.MoveNext
            sScript = s2.Current
            strScript = strScript + sScript + vbCrLf
        Loop
        ' Puts BEGIN before each CREATE LOGIN, and END after all the statements, so everything
        ' following the existence check runs as one block.
        strScript = strScript.Replace("CREATE LOGIN", "BEGIN " & vbCrLf & "CREATE LOGIN")
        strScript = strScript + "END" + vbCrLf

        Return strScript

    End Function
    ''' <summary>
    ''' Walks every server role and compares each member with sLogin case-insensitively; each match
    ''' adds sp_addsrvrolemember with the member's own spelling, e.g. member "APP\svc" and sLogin
    ''' "app\SVC" in role sysadmin give exec sp_addsrvrolemember N'APP\svc', N'sysadmin' followed by
    ''' GO.
    ''' </summary>
    Private Function ScriptServerRoles(ByVal oServer As Microsoft.SqlServer.Management.Smo.Server) As String

        Dim i, ret As Integer
        Dim r As Microsoft.SqlServer.Management.Smo.ServerRole
        Dim m As System.Collections.Specialized.StringCollection
        Dim s As String
        Dim strScript As String = ""
        Application.DoEvents()
        oformStatus.lbStatus.Text = "Script server roles for " + sLogin
        strScript = strScript + vbCrLf
        strScript = strScript + "--Scripting Server Roles" + vbCrLf
        strScript = strScript + vbCrLf
        For Each r In oServer.Roles
            If Err.Number <> 0 Then
                ErrStr = ErrStr + "Server: " & oServer.Name & " : " & Err.Description & vbCrLf
                Err.Clear()
            End If
            m = r.EnumServerRoleMembers
            ' A role with no members adds nothing.
            If m.Count <> 0 Then
                For i = 0 To m.Count - 1
                    s = m.Item(i)
                    ret = StrComp(s, sLogin, CompareMethod.Text)
                    If ret = 0 Then
                        strScript = strScript + "exec sp_addsrvrolemember N'" & s & "', N'" & r.Name & "'" + vbCrLf
                        strScript = strScript + "GO" + vbCrLf
                        strScript = strScript + vbCrLf
                    End If
                Next
            End If
        Next
        Return strScript
    End Function
    ''' <summary>
    ''' Emits the USE [sDatabase] and GO pair that opens each database part; sDatabase must already
    ''' hold the current database name.
    ''' </summary>
    Private Function UseDatabase() As String
        Dim strScript As String = ""
        Application.DoEvents()
        ' The status form exists only during GeneratePermissions; ScriptPermissions called on its
        ' own shows no status.
        If Not oformStatus Is Nothing Then oformStatus.lbStatus.Text = "Use Database [" + sDatabase + "]"
        strScript = strScript + vbCrLf
        strScript = strScript + "USE [" + sDatabase + "]" + vbCrLf
        strScript = strScript + "GO" + vbCrLf
        strScript = strScript + vbCrLf

        Return strScript
    End Function
    ''' <summary>
    ''' Scripts the database user named sDBUser, with an existence check, as the statement that
    ''' gives the login access to the database.
    ''' </summary>
    Private Function GrantDatabaseAccess(ByVal oDatabase As Microsoft.SqlServer.Management.Smo.Database) As String
        Dim strScript As String = ""
        Application.DoEvents()
        If Not oformStatus Is Nothing Then oformStatus.lbStatus.Text = "Grant dB Access for [" + sDatabase + "]"
        strScript = strScript + vbCrLf
        strScript = strScript + "--Grant Database Access " + vbCrLf
        strScript = strScript + vbCrLf
        Dim mydbuser As Microsoft.SqlServer.Management.Smo.User
        ' ScriptPermissions calls this only for non-system databases where this user exists, so
        ' the lookup is not Nothing there.
        mydbuser = oDatabase.Users(sDBUser)

        Dim sc As System.Collections.Specialized.StringCollection
        Dim s2 As System.Collections.Specialized.StringEnumerator

        Dim sScript As String
        Dim options As New Microsoft.SqlServer.Management.Smo.ScriptingOptions
        options.Default = True
        options.IncludeIfNotExists = True

        sc = mydbuser.Script(options)

        s2 = sc.GetEnumerator

        Do While s2.MoveNext
            sScript = s2.Current
            strScript = strScript + sScript + vbCrLf
        Loop

        Return strScript

    End Function
    ''' <summary>
    ''' Adds the user's database-level permissions first, then its object-level permissions,
    ''' formatting each through ScriptPermission, so every permission statement carries its own USE
    ''' and GO.
    ''' </summary>
    Private Function ScriptObjStmtPerms(ByVal oDatabase As Microsoft.SqlServer.Management.Smo.Database) As String

        Dim strScript As String = ""
        Application.DoEvents()
        If Not oformStatus Is Nothing Then oformStatus.lbStatus.Text = "Script perms for " & sDBUser & " in [" & sDatabase & "]"
        strScript = vbCrLf
        strScript = strScript + vbCrLf
        strScript = strScript + "--Scripting Object and Statement Permissions" + vbCrLf
        strScript = strScript + vbCrLf
        Dim dbp As Microsoft.SqlServer.Management.Smo.DatabasePermissionInfo
        Dim objp As Microsoft.SqlServer.Management.Smo.ObjectPermissionInfo

        strScript = strScript + vbCrLf & vbCrLf

        For Each dbp In oDatabase.EnumDatabasePermissions(sDBUser)
            Application.DoEvents()
            strScript = strScript + ScriptPermission(dbp.ObjectSchema, dbp.PermissionState.ToString, dbp.PermissionType.ToString, dbp.ObjectClass.ToString, dbp.ObjectName, dbp.Grantee)
        Next
        strScript = strScript + vbCrLf

        For Each objp In oDatabase.EnumObjectPermissions(sDBUser)
            Application.DoEvents()
            strScript = strScript + ScriptPermission(objp.ObjectSchema, objp.PermissionState.ToString, objp.PermissionType.ToString, objp.ObjectClass.ToString, objp.ObjectName, objp.Grantee)
        Next

        Return strScript

    End Function
    ''' <summary>
    ''' Formats one permission row as a GRANT, DENY or REVOKE statement from the SMO enum names,
    ''' e.g. state Grant, type Execute, schema dbo, name p1, grantee u gives "Grant Execute ON
    ''' [dbo].[p1] TO [u]", preceded by USE [sDatabase]/GO and followed by GO.
    ''' </summary>
    Private Function ScriptPermission(ByVal sSchema As String, ByVal sState As String, ByVal sType As String, ByVal sClass As String, ByVal sName As String, ByVal sGrantee As String) As String

        Dim strScript As String = ""
        Dim sWithGrant As String = ""
        ' GrantWithGrant is not a T-SQL keyword, so it is written as Grant followed by WITH GRANT
        ' OPTION.
        If sState = "GrantWithGrant" Then
            sState = "Grant"
            sWithGrant = "WITH GRANT OPTION "
        Else
            sWithGrant = " "
        End If
        strScript = strScript + "USE [" + sDatabase + "]" + vbCrLf
        strScript = strScript + "GO" + vbCrLf
        ' In Visual Basic a string equals Nothing when it is Nothing or empty, so both cases use
        ' the class::[name] form, e.g. class Database and name Sales give "ON Database::[Sales]".
        If sSchema = Nothing Then
            strScript = strScript & sState & " " & sType & " ON " & sClass & "::[" & sName & "] TO [" & sGrantee & "] " & sWithGrant & vbCrLf
        Else
            strScript = strScript & sState & " " & sType & " ON [" & sSchema & "].[" & sName & "] TO [" & sGrantee & "] " & sWithGrant & vbCrLf
        End If
        strScript = strScript + "GO" + vbCrLf
        strScript = strScript + vbCrLf

        ' T-SQL names the securable class of a database role ROLE, so the SMO class name
        ' DatabaseRole is replaced here.
        strScript = strScript.Replace("ON DatabaseRole::[", "ON Role::[")
        Return strScript

    End Function
    ''' <summary>
    ''' For each role other than public that has oUser among its members, scripts the role itself
    ''' when it is not fixed, together with the permissions it holds, then the sp_addrolemember call
    ''' that adds the user to it.
    ''' </summary>
    Private Function ScriptDatabaseRoles(ByVal oDatabase As Microsoft.SqlServer.Management.Smo.Database, ByVal oUser As Microsoft.SqlServer.Management.Smo.User) As String

        ' Param oDatabase
        ' Param oUser
        ' dbr, mbr, s and sMember act as variables to build SQL statements.
        Dim strScript As String = ""
        Dim mbr As String = ""
        Dim idx, cnt As Integer

        Dim dbr As Microsoft.SqlServer.Management.Smo.DatabaseRole
        Dim s As System.Collections.Specialized.StringCollection
        Dim c As New Collection
        Dim sRoleKey, sMember, sKey As String

        If Not oformStatus Is Nothing Then oformStatus.lbStatus.Text = "Script dB roles in [" + sDatabase + "]"
        For Each dbr In oDatabase.Roles
            If Err.Number <> 0 Then
                ErrStr = ErrStr + "Database: " & oDatabase.Name & " : " & Err.Description & vbCrLf
                Err.Clear()
            End If
            If dbr.Name <> "public" Then
                s = dbr.EnumMembers
                If s.Count <> 0 Then
                    ' Script the statement to add a database user to a database role.
                    For idx = 0 To s.Count - 1
                        sMember = s.Item(idx)
                        If sMember = oUser.Name Then
                            ' mbr is "NEW" only at the first matching membership and "OLD" after
                            ' it, which controls whether the members header is written below.
                            If mbr = "" Then
                                mbr = "NEW"
                            Else
                                mbr = "OLD"
                            End If
                            If dbr.IsFixedRole = False Then
                                sRoleKey = oDatabase.Name + dbr.Name
                                ' The key is added before counting, so the first time a role is
                                ' met cnt is 1 and the role is scripted; meeting the same database
                                ' and role again would give 2 and skip the CREATE part, but still
                                ' script the membership.
                                c.Add(sRoleKey)
                                cnt = 0
                                For Each sKey In c
                                    If sKey = oDatabase.Name + dbr.Name Then
                                        cnt = cnt + 1
                                    End If
                                Next
                                If cnt <= 1 Then
                                    strScript = strScript + vbCrLf
                                    strScript = strScript & "--Create Database Role" & vbCrLf
                                    strScript = strScript & vbCrLf
                                    strScript = strScript & "USE [" + sDatabase + "]" + vbCrLf
                                    strScript = strScript & "GO" + vbCrLf
                                    Dim sc As System.Collections.Specialized.StringCollection
                                    Dim s2 As System.Collections.Specialized.StringEnumerator
                                    Dim sScript As String
                                    Dim options As New Microsoft.SqlServer.Management.Smo.ScriptingOptions
                                    ' Scripts the role with an existence check and with the
                                    ' permissions set on the role as an object.
                                    options.Default = False
                                    options.IncludeIfNotExists = True
                                    options.Permissions = True
                                    sc = dbr.Script(options)
                                    s2 = sc.GetEnumerator
                                    Do While s2.MoveNext
                                        sScript = s2.Current
                                        strScript = strScript & sScript & vbCrLf
                                    Loop
                                    strScript = strScript + vbCrLf + vbCrLf
                                    Dim objp As Microsoft.SqlServer.Management.Smo.ObjectPermissionInfo
                                    ' Adds the permissions that the role holds as grantee, each
                                    ' through ScriptPermission with its own USE and GO.
                                    For Each objp In oDatabase.EnumObjectPermissions(dbr.Name)
                                        strScript = strScript + ScriptPermission(objp.ObjectSchema, objp.PermissionState.ToString, objp.PermissionType.ToString, objp.ObjectClass.ToString, objp.ObjectName, objp.Grantee)
                                    Next
                                End If
                            End If

                            strScript = strScript + vbCrLf


                            ' The role members header is only scripted for the first membership found.
                            If mbr = "NEW" Then
                                strScript = strScript + "--Scripting Database Role Members" & vbCrLf
                                strScript = strScript & vbCrLf
                                strScript = strScript & "USE [" + sDatabase + "]" + vbCrLf
                                strScript = strScript & "GO" & vbCrLf
                                strScript = strScript & vbCrLf
                            End If
                            ' The membership line uses sMember, which equals oUser.Name at this
                            ' point.
                            strScript = strScript & "exec sp_addrolemember N'" & dbr.Name & "', N'" & sMember & "'" + vbCrLf
                            strScript = strScript + "GO" + vbCrLf
                            strScript = strScript + vbCrLf

                        End If
                    Next
                End If
            End If
        Next
        Return strScript
    End Function

    'Object Permissions
    ''' <summary>
    ''' Scripts the login's part of Database, or of every database for "&lt;ALL&gt;", raises each part
    ''' through eStatus and returns them joined.
    ''' </summary>
    Public Function ScriptPermissions(ByVal oServer As Microsoft.SqlServer.Management.Smo.Server) As String
        Dim strScript As String = ""
        Dim strParts As String = ""
        ' Keeps the caller's Database value, because sDatabase is overwritten with each database
        ' scripted and restored just before returning.
        Dim sChosen As String = sDatabase

        Dim scpHead As String
        ' The database user is looked up under the same name as the login, also when this is
        ' called on its own.
        sDBUser = sLogin

        For Each db As Microsoft.SqlServer.Management.Smo.Database In oServer.Databases
            ' With "<ALL>", every database is scripted; otherwise only the database whose name
            ' matches case-insensitively.
            If sChosen <> "<ALL>" And StrComp(db.Name, sChosen, CompareMethod.Text) <> 0 Then Continue For
            ' A non-system database in which the login has no user gives nothing.
            If Not db.IsSystemObject And db.Users(sDBUser) Is Nothing Then Continue For
            ' The USE lines name sDatabase, so it names the database being scripted until the end.
            sDatabase = db.Name
            strScript = UseDatabase()
            If Not (db.IsSystemObject) Then
                strScript = strScript + GrantDatabaseAccess(db)
                strScript = strScript + ScriptObjStmtPerms(db)
                Dim a As Integer
                ' Finds the User object whose name matches exactly, so ScriptDatabaseRoles can
                ' compare role members with its name.
                For a = 0 To db.Users.Count - 1
                    If sDBUser = db.Users.Item(a).Name Then
                        'Default
                        strScript = strScript + ScriptDatabaseRoles(db, db.Users.Item(a))
                    End If
                Next
            End If
            ' Each database gets its own header, so with several databases the returned text holds
            ' one header per database part.
            scpHead = "/*********** Permissions Script for " + sServer + " Login " + sLogin + " Generated " + sDate + " ***************/" + vbCrLf

            RaiseEvent eStatus(scpHead + strScript)
            strParts = strParts + scpHead + strScript
        Next
        sDatabase = sChosen
        Return strParts
    End Function
    ''' <summary>
    ''' The script of Login over Database: what GeneratePermissions returns.
    ''' </summary>
    Public Function GenerateScript() As String
        Return GeneratePermissions(0, "")
    End Function
    ''' <summary>
    ''' Connects, then scripts the login, its server roles and its database parts; Login "&lt;ALL&gt;"
    ''' scripts each login that the form lists for Database. Returns "" on a failure.
    ''' </summary>
    Public Function GeneratePermissions(ByVal olanguage As Byte, ByVal sSchemaFile As String) As String

        Dim i As Integer
        Dim strScript As String = ""

        strScript = strScript + vbCrLf
        ' One timestamp for the whole run, so every header written in this call shows the same
        ' time.
        sDate = CStr(Now)
        Dim oServer As Microsoft.SqlServer.Management.Smo.Server
        Try
            oformStatus = New FormStatus
            oformStatus.BringToFront()
            oformStatus.Show()
            oformStatus.lbStatus.Text = "Login to " & sServer
            Application.DoEvents()

            ' A one-column table of provider names sets the order in which the test connection
            ' strings below are tried.
            Dim oAppConnection As New DataTable
            oAppConnection.Columns.Add("Col")
            Dim oProvider As DataRow = oAppConnection.NewRow
            oProvider("Col") = "SQLNCLI"
            oAppConnection.Rows.Add(oProvider)

            oProvider = oAppConnection.NewRow
            oProvider("Col") = "SQLOLEDB"
            oAppConnection.Rows.Add(oProvider)

            Dim oRow As DataRow
            Dim smoserver As Microsoft.SqlServer.Management.Common.ServerConnection

            ' Connection strings are tried in row order, SQLNCLI then SQLOLEDB. An exception on
            ' making or opening a connection just moves on to the next row, and the first
            ' connection that opens ends the loop.
            For i = 0 To oAppConnection.Rows.Count - 1

                oRow = oAppConnection.Rows(i)
                ' Integrated Security is always SSPI here, whatever SQLAuthentication says; only
                ' the Provider value changes from row to row.
                Dim connectionString As String = String.Format("Data Source={0};" + "Initial Catalog={1};" + "Integrated Security={2};" + "Provider={3}", sServer, sDatabase, "SSPI", oRow.Item(0))

                ' Try to Open the Connection
                Try
                    Dim oconnection As New System.Data.SqlClient.SqlConnection(connectionString)
                    oconnection.Open()
                    ' Nothing else uses this connection, so it is closed again.
                    oconnection.Close()
                    Exit For
                Catch ex As Exception
                End Try

            Next

            ' Without SQLAuthentication, or if either value is Nothing or empty, the server-only
            ' constructor is used. Only with SQLAuthentication and both set are the SQL credentials
            ' passed.
            If (Not bSQLAuthentication) Or (sUsername = Nothing) Or (sPassword = Nothing) Then
                smoserver = New Microsoft.SqlServer.Management.Common.ServerConnection(sServer)
            ElseIf (sUsername <> Nothing) And (sPassword <> Nothing) Then
                smoserver = New Microsoft.SqlServer.Management.Common.ServerConnection(sServer, sUsername, sPassword)
            End If

            ' All later SMO calls go through this Server, built on the ServerConnection chosen
            ' above.
            oServer = New Microsoft.SqlServer.Management.Smo.Server(smoserver)

            Dim cLogins As New Collection
            Dim sChosen As String = sLogin
            ' With "<ALL>" and Database "<ALL>", every server login is taken; with one database,
            ' only logins that a non-system user there is mapped to.
            If sLogin = "<ALL>" Then
                For Each ologin As Microsoft.SqlServer.Management.Smo.Login In oServer.Logins
                    If sDatabase = "<ALL>" Then
                        cLogins.Add(ologin.Name)
                    Else
                        For Each ouser As Microsoft.SqlServer.Management.Smo.User In oServer.Databases(sDatabase).Users
                            If ouser.IsSystemObject = False And ouser.Login = ologin.Name Then cLogins.Add(ologin.Name)
                        Next
                    End If
                Next
            Else
                cLogins.Add(sLogin)
            End If

            ' The loop variable is the sLogin field itself, so each helper reads the current login
            ' from it; sChosen puts the caller's value back afterwards.
            For Each sLogin In cLogins
                'Get Login Permissions
                sDBLogin = sLogin
                strScript = strScript + ScriptLogins(oServer)
                strScript = strScript + ScriptServerRoles(oServer)
                ' ScriptPermissions sets sDBUser the same way, so the user is always looked up
                ' under the login's name.
                sDBUser = sLogin
                strScript = strScript + ScriptPermissions(oServer)
            Next
            sLogin = sChosen

            ' The form is closed and cleared before returning, so the helpers that check it show
            ' no status afterwards.
            oformStatus.Close()
            oformStatus = Nothing
            Return strScript

        Catch ex As Exception
            ' Any exception in the run shows a message box and returns "", dropping the partial
            ' script; parts already raised through eStatus have still reached the listeners.
            MessageBox.Show("Error " & ex.ToString)
            If Not oformStatus Is Nothing Then oformStatus.Close()
            oformStatus = Nothing
            Return ""
        End Try
    End Function
End Class
