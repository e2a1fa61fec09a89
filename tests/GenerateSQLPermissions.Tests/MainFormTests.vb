''' <summary>
''' The main form's jobs, through its own buttons and menus as a user presses them.
''' </summary>
Public Class MainFormTests

    ''' <summary>
    ''' Item texts of the login list in display order, with the "&lt;ALL&gt;" entry included.
    ''' </summary>
    Private Shared Function Logins(ByVal oForm As FormGenerateSQLpermissions) As String()
        Return oForm.ListViewLogin.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
    End Function

    <Fact>
    Public Sub StartShowsTheMainFormWithItsIconAndFiveNumberedSteps()
        Using oForm As FormGenerateSQLpermissions = StartMainForm()
            Assert.True(oForm.Visible)
            ' A form that kept the default icon would return the same shared default instance, so
            ' NotSame shows that an icon of its own is set.
            Assert.NotSame(New Form().Icon, oForm.Icon)
            ' Only the first two characters of each group box title are compared, sorted because
            ' the Controls order need not follow the step numbers; exactly five boxes must exist.
            Assert.Equal({"1.", "2.", "3.", "4.", "5."}, oForm.Controls.OfType(Of GroupBox).Select(Function(g) g.Text.Substring(0, 2)).OrderBy(Function(s) s))
            Assert.Equal("<Enter SQL Server>", oForm.TextBoxSQLServer.Text)
            ' Inactive means the busy indicator paints nothing until a job starts it.
            Assert.False(oForm.LoadingCircleServer.Active)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheAboutDialogWithItsIcon()
        Using oForm As FormGenerateSQLpermissions = StartMainForm()
            Dim oShown As Form = Nothing
            ' The handler records whichever modal form opens and closes it, so PerformClick
            ' returns.
            AnswerDialogs(Sub() oForm.MenuItemAbout.PerformClick(), Sub(f)
                                                                       oShown = f
                                                                       f.Close()
                                                                   End Sub)
            Assert.IsType(Of FormAbout)(oShown)
            Assert.NotSame(New Form().Icon, oShown.Icon)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectListsTheDatabasesSortedWithAllFirstAndSelected()
        Using oForm As FormGenerateSQLpermissions = ConnectedMainForm()
            ' The catalog holds master, Sales, HR, Archive in that order; the expected list is
            ' sorted without regard to case (master between HR and Sales) and keeps the system
            ' database and the inaccessible Archive.
            Assert.Equal({"<ALL>", "Archive", "HR", "master", "Sales"}, oForm.ComboBoxDatabase.Items.Cast(Of String))
            Assert.Equal("<ALL>", oForm.ComboBoxDatabase.SelectedItem)
        End Using
    End Sub

    <Theory>
    <InlineData("NOSUCHSERVER", "alice", "alice-pw", "Failed to connect to server NOSUCHSERVER.")>
    <InlineData("TESTSQL", " ", "alice-pw", "Username can not be empty for SQL Server Authentication")>
    <InlineData("TESTSQL", "alice", "wrong", "Login failed for user 'alice'.")>
    Public Sub ConnectFailureEndsInTheFormsMessageWithNoDatabases(ByVal sServer As String, ByVal sUser As String, ByVal sPassword As String, ByVal sMessage As String)
        Using oForm As FormGenerateSQLpermissions = StartMainForm()
            ' Selects SQL Server authentication so the username and password boxes are used; a
            ' single space in the username counts as empty.
            oForm.RBAuthentication2.Checked = True
            oForm.TextBoxSQLServer.Text = sServer
            oForm.txtUsername.Text = sUser
            oForm.txtPassword.Text = sPassword
            Dim messages As List(Of String) = AnswerDialogs(Sub() oForm.ButtonSelectServer.PerformClick())
            ' Only the start of the message is fixed.
            Assert.StartsWith(sMessage, Assert.Single(messages))
            Assert.Empty(oForm.ComboBoxDatabase.Items)
        End Using
    End Sub

    <Fact>
    Public Sub GetUsersListsTheLoginsWithAUserInTheDatabaseOrEveryLoginForAll()
        Using oForm As FormGenerateSQLpermissions = ConnectedMainForm()
            oForm.ComboBoxDatabase.Text = "Sales"
            ' An empty list means no message box opened.
            Assert.Empty(AnswerDialogs(Sub() oForm.ButtonSelectDatabase.PerformClick()))
            ' The system user dbo, mapped to sa, is not listed for Sales; "<ALL>" heads the list
            ' and starts selected.
            Assert.Equal({"<ALL>", "alice"}, Logins(oForm))
            Assert.True(oForm.ListViewLogin.Items(0).Selected)

            oForm.ComboBoxDatabase.Text = "<ALL>"
            Assert.Empty(AnswerDialogs(Sub() oForm.ButtonSelectDatabase.PerformClick()))
            Assert.Equal("<ALL>", Logins(oForm)(0))
            ' For "<ALL>", every login of the server is listed after "<ALL>"; their order is not
            ' fixed, hence the sort.
            Assert.Equal({"alice", "carol", "sa"}, Logins(oForm).Skip(1).OrderBy(Function(s) s))

            oForm.ComboBoxDatabase.Text = "Archive"
            ' An inaccessible database gives this one message, and the login list is cleared.
            Assert.Equal({"Database Archive is not accessable"}, AnswerDialogs(Sub() oForm.ButtonSelectDatabase.PerformClick()))
            Assert.Empty(Logins(oForm))
        End Using
    End Sub

    <Fact>
    Public Sub BrowseListsTheServersAndHandsTheChosenOneToTheServerBox()
        Using oForm As FormGenerateSQLpermissions = StartMainForm()
            Dim listed As String() = Nothing
            ' The dialog lists the catalog's servers in catalog order; picking index 1 and
            ' pressing OK must bring TESTSQL2000 into the server box.
            AnswerDialogs(Sub() oForm.ButtonSQLBrowse.PerformClick(),
                          Sub(f)
                              Dim oDialog As FormSelectSQLServer = f
                              listed = oDialog.ListBoxServers.Items.Cast(Of String).ToArray
                              oDialog.ListBoxServers.SelectedIndex = 1
                              oDialog.ButtonOK.PerformClick()
                          End Sub)
            Assert.Equal({"TESTSQL", "TESTSQL2000"}, listed)
            Assert.Equal("TESTSQL2000", oForm.TextBoxSQLServer.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GenerateWritesTheChosenLoginsScriptAndTheFooterToTheChosenFile()
        Using oForm As FormGenerateSQLpermissions = ConnectedMainForm()
            oForm.ComboBoxDatabase.Text = "Sales"
            AnswerDialogs(Sub() oForm.ButtonSelectDatabase.PerformClick())
            ' Choose alice alone instead of "<ALL>", with the Notepad box cleared.
            oForm.ListViewLogin.Items(0).Selected = False
            oForm.ListViewLogin.Items(1).Selected = True
            oForm.CheckBoxNotepad.Checked = False
            ' Windows Authentication is chosen: a refused SQL login left in the disabled boxes is not used.
            oForm.txtUsername.Text = "alice"
            oForm.txtPassword.Text = "wrong"
            ' A unique temp path keeps runs from reading an older file.
            Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".sql")
            Dim messages As List(Of String) = AnswerDialogs(Sub() oForm.ButtonGenerate.PerformClick(),
                Sub(oDialog)
                    ' The save dialog is found by its default file name, which is replaced by the
                    ' temp path before accepting.
                    AllControls(oDialog).First(Function(c) c.Text = "SQLPermission.sql").Text = sFile
                    oDialog.AcceptButton.PerformClick()
                End Sub)
            Assert.Empty(messages)
            ' The file must hold the login, its database part and then the warning footer, in that
            ' order.
            AssertInOrder(IO.File.ReadAllText(sFile), "CREATE LOGIN [alice]", " CHECK_POLICY=OFF ", "USE [Sales]", "CREATE USER [alice]", "/*** WARNING")
            ' Generate must be usable again once the job ends.
            Assert.True(oForm.ButtonGenerate.Enabled)
        End Using
    End Sub
End Class
