''' <summary>
''' ClassPremissionScriptSMO.GenerateScript, set up as the form sets it up.
''' </summary>
Public Class GenerateScriptTests

    ''' <summary>
    ''' Builds the script object the way the form fills it in: SQL authentication is on exactly when
    ''' a username is given, so Script("TESTSQL", "Sales", "alice") connects with Windows
    ''' authentication. The catalog path is set first because the catalog is read from the
    ''' environment variable on each connect.
    ''' </summary>
    Private Shared Function Script(ByVal sServer As String, ByVal sDatabase As String, ByVal sLogin As String, Optional ByVal sUsername As String = "", Optional ByVal sPassword As String = "", Optional ByVal raised As List(Of String) = Nothing) As String
        UseTestCatalog()
        Dim oScript As New ClassLibraryPermissionsScript.ClassPremissionScriptSMO With {
            .SQLAuthentication = sUsername <> "", .Username = sUsername, .Password = sPassword,
            .Server = sServer, .Database = sDatabase, .Login = sLogin}
        ' The null-conditional call lets tests that pass no list ignore the status events.
        AddHandler oScript.eStatus, Sub(s) raised?.Add(s)
        Return oScript.GenerateScript()
    End Function

    <Fact>
    Public Sub OneLoginInOneDatabaseScriptsItsLoginServerRolesUserPermissionsAndRolesInOrder()
        Dim raised As New List(Of String)
        Dim sScript As String = Script("TESTSQL", "Sales", "alice", raised:=raised)
        AssertInOrder(sScript,
            "/*********** Permissions Script for TESTSQL Login alice Generated ",
            "BEGIN " & vbCrLf & "CREATE LOGIN [alice] WITH PASSWORD=N'', DEFAULT_DATABASE=[Sales], CHECK_POLICY=OFF", "END",
            "exec sp_addsrvrolemember N'alice', N'dbcreator'",
            "USE [Sales]",
            "CREATE USER [alice] FOR LOGIN [alice] WITH DEFAULT_SCHEMA=[dbo]",
            "Grant Select ON [dbo].[Orders] TO [alice] WITH GRANT OPTION",
            "Grant Alter ON Role::[Readers] TO [alice]",
            "exec sp_addrolemember N'db_datareader', N'alice'",
            "CREATE ROLE [Readers]", "GRANT ALTER ON ROLE::[Readers] TO [alice]", "Grant Select ON Schema::[dbo] TO [Readers]",
            "exec sp_addrolemember N'Readers', N'alice'")
        ' Readers is the only role in Sales without fixed="true", so there is one CREATE ROLE; the
        ' fixed public role must not be scripted at all, though alice is a member.
        Assert.Single(Text.RegularExpressions.Regex.Matches(sScript, "CREATE ROLE"))
        Assert.DoesNotContain("N'public'", sScript)
        ' Two spaces here would mean nothing was written between "Generated" and the closing stars
        ' of the header.
        Assert.DoesNotContain("Generated  ***", sScript)
        ' alice has no user in HR, so that database gets no USE.
        Assert.DoesNotContain("USE [HR]", sScript)
        ' One status event for one login, and its text is the tail of the returned script.
        Assert.EndsWith(Assert.Single(raised), sScript)
    End Sub

    <Fact>
    Public Sub AllLoginsOverAllDatabasesScriptEachDatabaseUnderItsOwnUseAndNothingWhereTheUserIsMissing()
        Dim raised As New List(Of String)
        Dim sScript As String = Script("TESTSQL", "<ALL>", "<ALL>", raised:=raised)
        AssertInOrder(sScript,
            "CREATE LOGIN [sa]", "USE [master]",
            "CREATE LOGIN [alice]", "USE [master]", "USE [Sales]", "CREATE USER [alice]",
            "CREATE LOGIN [carol]", "USE [master]", "USE [HR]", "CREATE USER [carol]",
            "USE [HR]" & vbCrLf & "GO" & vbCrLf & "Grant Connect ON Database::[HR] TO [carol]")
        Dim iAlice As Integer = sScript.IndexOf("CREATE LOGIN [alice]")
        ' sa maps only to the system user dbo in Sales, so nothing for Sales appears under sa.
        Assert.DoesNotContain("USE [Sales]", sScript.Substring(0, iAlice))
        Assert.DoesNotContain("USE [Sales]", sScript.Substring(sScript.IndexOf("CREATE LOGIN [carol]")))
        ' Archive is marked inaccessible and is skipped entirely.
        Assert.DoesNotContain("Archive", sScript)
        ' Each of the five status texts must also be part of the full script.
        Assert.Equal(5, raised.Count)
        Assert.All(raised, Sub(sPart) Assert.Contains(sPart, sScript))
    End Sub

    <Fact>
    Public Sub ScriptPermissionsCalledOnItsOwnScriptsTheLoginsDatabaseParts()
        UseTestCatalog()
        ' No authentication fields are set, so this runs under Windows authentication; the Server
        ' is handed in unopened, and its lists connect on first use.
        Dim oScript As New ClassLibraryPermissionsScript.ClassPremissionScriptSMO With {.Server = "TESTSQL", .Database = "<ALL>", .Login = "alice"}
        AssertInOrder(oScript.ScriptPermissions(New Microsoft.SqlServer.Management.Smo.Server("TESTSQL")),
            "USE [master]", "USE [Sales]", "CREATE USER [alice]", "exec sp_addrolemember N'Readers', N'alice'")
    End Sub

    <Theory>
    <InlineData("NOSUCHSERVER", "", "", "Failed to connect to server NOSUCHSERVER.")>
    <InlineData("TESTSQL", "alice", "wrong", "Login failed for user 'alice'.")>
    Public Sub FailureShowsTheErrorAndReturnsAnEmptyScript(ByVal sServer As String, ByVal sUsername As String, ByVal sPassword As String, ByVal sMessage As String)
        Dim sScript As String = Nothing
        ' AnswerDialogs closes the error box so Script can return; exactly one box is expected,
        ' and the result is an empty string rather than Nothing.
        Dim messages As List(Of String) = AnswerDialogs(Sub() sScript = Script(sServer, "Sales", "alice", sUsername, sPassword))
        Assert.Equal("", sScript)
        Assert.StartsWith("Error ", Assert.Single(messages))
        Assert.Contains(sMessage, messages(0))
    End Sub
End Class
