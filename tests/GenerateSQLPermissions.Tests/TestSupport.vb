' The WinForms tests share one display and one catalog: run them one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the catalog that the SMO stand-in reads, the main form as the start makes
''' it, and a timer that answers the modal dialogs a job opens, so that no test waits on one.
''' </summary>
Module TestSupport
    Private ReadOnly sCatalog As String = WriteCatalog()

    Private Function WriteCatalog() As String
        Dim sPath As String = IO.Path.GetTempFileName()
        Dim oCatalog As XElement =
            <servers>
                <server name="TESTSQL" version="15.0">
                    <login name="sa" password="sa-pw"/>
                    <login name="alice" password="alice-pw" defaultDatabase="Sales" checkPolicy="OFF"/>
                    <login name="carol" password="carol-pw" defaultDatabase="HR"/>
                    <serverRole name="sysadmin"><member>sa</member></serverRole>
                    <serverRole name="dbcreator"><member>alice</member></serverRole>
                    <database name="master" system="true"/>
                    <database name="Sales">
                        <user name="dbo" login="sa" system="true"/>
                        <user name="alice" login="alice"/>
                        <role name="public" fixed="true"><member>alice</member></role>
                        <role name="db_datareader" fixed="true"><member>alice</member></role>
                        <role name="Readers"><member>alice</member></role>
                        <permission grantee="alice" state="Grant" type="Connect" class="Database" name="Sales"/>
                        <permission grantee="alice" state="GrantWithGrant" type="Select" class="ObjectOrColumn" schema="dbo" name="Orders"/>
                        <permission grantee="alice" state="Grant" type="Alter" class="DatabaseRole" name="Readers"/>
                        <permission grantee="Readers" state="Grant" type="Select" class="Schema" name="dbo"/>
                    </database>
                    <database name="HR">
                        <user name="carol" login="carol"/>
                        <permission grantee="carol" state="Grant" type="Connect" class="Database" name="HR"/>
                    </database>
                    <database name="Archive" accessible="false"/>
                </server>
                <server name="TESTSQL2000" version="8.0"/>
            </servers>
        oCatalog.Save(sPath)
        Return sPath
    End Function

    Sub UseTestCatalog()
        Environment.SetEnvironmentVariable("SMO_STANDIN_CATALOG", sCatalog)
    End Sub

    ''' <summary>
    ''' The main form as the start makes it (MyApplication.OnCreateMainForm), shown, with the
    ''' stand-in reading the tests' catalog.
    ''' </summary>
    Function StartMainForm() As FormGenerateSQLpermissions
        UseTestCatalog()
        Dim oApp As New Global.Generate_SQL_Permissions.My.MyApplication
        Const Members As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        oApp.GetType.GetMethod("OnCreateMainForm", Members).Invoke(oApp, Nothing)
        Dim oForm As FormGenerateSQLpermissions = oApp.GetType.GetProperty("MainForm", Members).GetValue(oApp)
        oForm.Show()
        Return oForm
    End Function

    ''' <summary>
    ''' The main form, connected with Windows authentication to the tests' server.
    ''' </summary>
    Function ConnectedMainForm() As FormGenerateSQLpermissions
        Dim oForm As FormGenerateSQLpermissions = StartMainForm()
        oForm.TextBoxSQLServer.Text = "TESTSQL"
        Assert.Equal({"Server Connected"}, AnswerDialogs(Sub() oForm.ButtonSelectServer.PerformClick()))
        Return oForm
    End Function

    ''' <summary>
    ''' Runs job while a timer on this thread closes each message box it opens and hands any
    ''' other modal dialog to answer. Returns the texts of the message boxes.
    ''' </summary>
    Function AnswerDialogs(ByVal job As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Using oTimer As New Timer With {.Interval = 50}
            AddHandler oTimer.Tick,
                Sub()
                    For Each oDialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                        If oDialog.GetType.DeclaringType Is GetType(MessageBox) Then
                            messages.Add(oDialog.GetType.GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(oDialog))
                            oDialog.Close()
                        Else
                            answer(oDialog)
                        End If
                    Next
                End Sub
            oTimer.Start()
            job()
        End Using
        Return messages
    End Function

    ''' <summary>
    ''' Every control on the form, nested ones included.
    ''' </summary>
    Iterator Function AllControls(ByVal oParent As Control) As IEnumerable(Of Control)
        For Each oControl As Control In oParent.Controls
            Yield oControl
            For Each oChild As Control In AllControls(oControl)
                Yield oChild
            Next
        Next
    End Function

    ''' <summary>
    ''' Asserts that each part stands in the text after the one before it.
    ''' </summary>
    Sub AssertInOrder(ByVal sText As String, ByVal ParamArray parts() As String)
        Dim iAt As Integer = 0
        For Each sPart As String In parts
            Dim iFound As Integer = sText.IndexOf(sPart, iAt, StringComparison.Ordinal)
            Assert.True(iFound >= 0, "Missing after position " & iAt & ": " & sPart)
            iAt = iFound + sPart.Length
        Next
    End Sub
End Module
