Partial Class FormGenerateSQLpermissions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictureBoxLink As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBAuthentication1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBAuthentication2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lbUsername As System.Windows.Forms.Label
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents MenuItemAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemContents As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSupport As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemExit As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxSQLServer As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSQLBrowse As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectServer As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSelectDatabase As System.Windows.Forms.Button
    Friend WithEvents ComboBoxDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ListViewLogin As System.Windows.Forms.ListView
    Friend WithEvents User As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxNotepad As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LoadingCircleServer As MRG.Controls.UI.LoadingCircle
    Friend WithEvents LoadingCircleDatabase As MRG.Controls.UI.LoadingCircle
    Friend WithEvents LoadingCircleGenerate As MRG.Controls.UI.LoadingCircle
    Friend WithEvents ButtonGenerate As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGenerateSQLpermissions))
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.PictureBoxLink = New System.Windows.Forms.PictureBox()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItemExit = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItemContents = New System.Windows.Forms.MenuItem()
        Me.MenuItemSupport = New System.Windows.Forms.MenuItem()
        Me.MenuItemAbout = New System.Windows.Forms.MenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbPassword = New System.Windows.Forms.Label()
        Me.lbUsername = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.RBAuthentication2 = New System.Windows.Forms.RadioButton()
        Me.RBAuthentication1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LoadingCircleServer = New MRG.Controls.UI.LoadingCircle()
        Me.TextBoxSQLServer = New System.Windows.Forms.TextBox()
        Me.ButtonSQLBrowse = New System.Windows.Forms.Button()
        Me.ButtonSelectServer = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LoadingCircleDatabase = New MRG.Controls.UI.LoadingCircle()
        Me.ButtonSelectDatabase = New System.Windows.Forms.Button()
        Me.ComboBoxDatabase = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ListViewLogin = New System.Windows.Forms.ListView()
        Me.User = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LoadingCircleGenerate = New MRG.Controls.UI.LoadingCircle()
        Me.CheckBoxNotepad = New System.Windows.Forms.CheckBox()
        Me.ButtonGenerate = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 594)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel2})
        Me.StatusBar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(521, 22)
        Me.StatusBar1.TabIndex = 11
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Text = "Status"
        Me.StatusBarPanel2.Width = 505
        '
        'PictureBoxLink
        '
        Me.PictureBoxLink.BackColor = System.Drawing.Color.White
        Me.PictureBoxLink.ImageLocation = "https://www.vendor.example/images/sqlpermissionsad.gif"
        Me.PictureBoxLink.Location = New System.Drawing.Point(12, 491)
        Me.PictureBoxLink.Name = "PictureBoxLink"
        Me.PictureBoxLink.Size = New System.Drawing.Size(500, 100)
        Me.PictureBoxLink.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxLink.TabIndex = 17
        Me.PictureBoxLink.TabStop = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItemExit})
        Me.MenuItem1.Text = "File"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Default file path"
        '
        'MenuItemExit
        '
        Me.MenuItemExit.Index = 1
        Me.MenuItemExit.Text = "Exit"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemContents, Me.MenuItemSupport, Me.MenuItemAbout})
        Me.MenuItem2.Text = "Help"
        '
        'MenuItemContents
        '
        Me.MenuItemContents.Index = 0
        Me.MenuItemContents.Text = "Quick Start"
        '
        'MenuItemSupport
        '
        Me.MenuItemSupport.Index = 1
        Me.MenuItemSupport.Text = "Support"
        '
        'MenuItemAbout
        '
        Me.MenuItemAbout.Index = 2
        Me.MenuItemAbout.Text = "About"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(503, 39)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "SQLpermissions generates T-SQL scripts so you can easily copy user logins and per" & _
        "missions across servers and databases."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lbPassword)
        Me.GroupBox1.Controls.Add(Me.lbUsername)
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.txtUsername)
        Me.GroupBox1.Controls.Add(Me.RBAuthentication2)
        Me.GroupBox1.Controls.Add(Me.RBAuthentication1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(500, 118)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "1. Select login method"
        '
        'lbPassword
        '
        Me.lbPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPassword.Location = New System.Drawing.Point(40, 85)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.Size = New System.Drawing.Size(80, 20)
        Me.lbPassword.TabIndex = 5
        Me.lbPassword.Text = "Password :"
        '
        'lbUsername
        '
        Me.lbUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUsername.Location = New System.Drawing.Point(40, 61)
        Me.lbUsername.Name = "lbUsername"
        Me.lbUsername.Size = New System.Drawing.Size(80, 20)
        Me.lbUsername.TabIndex = 4
        Me.lbUsername.Text = "Username:"
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(130, 85)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(188, 20)
        Me.txtPassword.TabIndex = 3
        '
        'txtUsername
        '
        Me.txtUsername.Enabled = False
        Me.txtUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(130, 61)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(187, 20)
        Me.txtUsername.TabIndex = 2
        '
        'RBAuthentication2
        '
        Me.RBAuthentication2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBAuthentication2.Location = New System.Drawing.Point(28, 36)
        Me.RBAuthentication2.Name = "RBAuthentication2"
        Me.RBAuthentication2.Size = New System.Drawing.Size(427, 20)
        Me.RBAuthentication2.TabIndex = 1
        Me.RBAuthentication2.Text = "SQL Server Authentication"
        '
        'RBAuthentication1
        '
        Me.RBAuthentication1.Checked = True
        Me.RBAuthentication1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBAuthentication1.Location = New System.Drawing.Point(28, 16)
        Me.RBAuthentication1.Name = "RBAuthentication1"
        Me.RBAuthentication1.Size = New System.Drawing.Size(440, 20)
        Me.RBAuthentication1.TabIndex = 0
        Me.RBAuthentication1.TabStop = True
        Me.RBAuthentication1.Text = "Windows Authentication (use my current Windows logon account)"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LoadingCircleServer)
        Me.GroupBox2.Controls.Add(Me.TextBoxSQLServer)
        Me.GroupBox2.Controls.Add(Me.ButtonSQLBrowse)
        Me.GroupBox2.Controls.Add(Me.ButtonSelectServer)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(500, 64)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "2. Select the SQL Server instance"
        '
        'LoadingCircleServer
        '
        Me.LoadingCircleServer.Active = False
        Me.LoadingCircleServer.Color = System.Drawing.Color.DarkGray
        Me.LoadingCircleServer.InnerCircleRadius = 8
        Me.LoadingCircleServer.Location = New System.Drawing.Point(401, 35)
        Me.LoadingCircleServer.Name = "LoadingCircleServer"
        Me.LoadingCircleServer.NumberSpoke = 10
        Me.LoadingCircleServer.OuterCircleRadius = 10
        Me.LoadingCircleServer.RotationSpeed = 100
        Me.LoadingCircleServer.Size = New System.Drawing.Size(41, 23)
        Me.LoadingCircleServer.SpokeThickness = 4
        Me.LoadingCircleServer.TabIndex = 32
        Me.LoadingCircleServer.Text = "LoadingCircle1"
        '
        'TextBoxSQLServer
        '
        Me.TextBoxSQLServer.CausesValidation = False
        Me.TextBoxSQLServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSQLServer.HideSelection = False
        Me.TextBoxSQLServer.Location = New System.Drawing.Point(28, 33)
        Me.TextBoxSQLServer.Name = "TextBoxSQLServer"
        Me.TextBoxSQLServer.Size = New System.Drawing.Size(278, 20)
        Me.TextBoxSQLServer.TabIndex = 4
        Me.TextBoxSQLServer.Text = "<Enter SQL Server>"
        '
        'ButtonSQLBrowse
        '
        Me.ButtonSQLBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSQLBrowse.Location = New System.Drawing.Point(320, 11)
        Me.ButtonSQLBrowse.Name = "ButtonSQLBrowse"
        Me.ButtonSQLBrowse.Size = New System.Drawing.Size(75, 22)
        Me.ButtonSQLBrowse.TabIndex = 6
        Me.ButtonSQLBrowse.Text = "Browse..."
        '
        'ButtonSelectServer
        '
        Me.ButtonSelectServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSelectServer.Location = New System.Drawing.Point(320, 36)
        Me.ButtonSelectServer.Name = "ButtonSelectServer"
        Me.ButtonSelectServer.Size = New System.Drawing.Size(75, 22)
        Me.ButtonSelectServer.TabIndex = 5
        Me.ButtonSelectServer.Text = "Connect"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(28, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 16)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Servername\instance"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.LoadingCircleDatabase)
        Me.GroupBox3.Controls.Add(Me.ButtonSelectDatabase)
        Me.GroupBox3.Controls.Add(Me.ComboBoxDatabase)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 240)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(500, 52)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "3. Select the database to copy user permissions from"
        '
        'LoadingCircleDatabase
        '
        Me.LoadingCircleDatabase.Active = False
        Me.LoadingCircleDatabase.Color = System.Drawing.Color.DarkGray
        Me.LoadingCircleDatabase.InnerCircleRadius = 8
        Me.LoadingCircleDatabase.Location = New System.Drawing.Point(401, 18)
        Me.LoadingCircleDatabase.Name = "LoadingCircleDatabase"
        Me.LoadingCircleDatabase.NumberSpoke = 10
        Me.LoadingCircleDatabase.OuterCircleRadius = 10
        Me.LoadingCircleDatabase.RotationSpeed = 100
        Me.LoadingCircleDatabase.Size = New System.Drawing.Size(41, 23)
        Me.LoadingCircleDatabase.SpokeThickness = 4
        Me.LoadingCircleDatabase.TabIndex = 9
        Me.LoadingCircleDatabase.Text = "LoadingCircle1"
        '
        'ButtonSelectDatabase
        '
        Me.ButtonSelectDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSelectDatabase.Location = New System.Drawing.Point(320, 20)
        Me.ButtonSelectDatabase.Name = "ButtonSelectDatabase"
        Me.ButtonSelectDatabase.Size = New System.Drawing.Size(75, 22)
        Me.ButtonSelectDatabase.TabIndex = 8
        Me.ButtonSelectDatabase.Text = "Get Users"
        '
        'ComboBoxDatabase
        '
        Me.ComboBoxDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxDatabase.Items.AddRange(New Object() {"*"})
        Me.ComboBoxDatabase.Location = New System.Drawing.Point(28, 20)
        Me.ComboBoxDatabase.Name = "ComboBoxDatabase"
        Me.ComboBoxDatabase.Size = New System.Drawing.Size(278, 21)
        Me.ComboBoxDatabase.TabIndex = 7
        Me.ComboBoxDatabase.Text = "<Enter Database>"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ListViewLogin)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupBox4.Location = New System.Drawing.Point(12, 300)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(500, 125)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "4. Select which users you want to copy to another database. Use CRTL + Shift to s" & _
        "elect multiple users."
        '
        'ListViewLogin
        '
        Me.ListViewLogin.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.User})
        Me.ListViewLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewLogin.FullRowSelect = True
        Me.ListViewLogin.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewLogin.HideSelection = False
        Me.ListViewLogin.Location = New System.Drawing.Point(28, 38)
        Me.ListViewLogin.Name = "ListViewLogin"
        Me.ListViewLogin.Size = New System.Drawing.Size(370, 75)
        Me.ListViewLogin.TabIndex = 9
        Me.ListViewLogin.UseCompatibleStateImageBehavior = False
        Me.ListViewLogin.View = System.Windows.Forms.View.Details
        '
        'User
        '
        Me.User.Text = "User"
        Me.User.Width = 298
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.LoadingCircleGenerate)
        Me.GroupBox5.Controls.Add(Me.CheckBoxNotepad)
        Me.GroupBox5.Controls.Add(Me.ButtonGenerate)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 430)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(500, 55)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "5. Generate T-SQL Script"
        '
        'LoadingCircleGenerate
        '
        Me.LoadingCircleGenerate.Active = False
        Me.LoadingCircleGenerate.Color = System.Drawing.Color.DarkGray
        Me.LoadingCircleGenerate.InnerCircleRadius = 8
        Me.LoadingCircleGenerate.Location = New System.Drawing.Point(172, 20)
        Me.LoadingCircleGenerate.Name = "LoadingCircleGenerate"
        Me.LoadingCircleGenerate.NumberSpoke = 10
        Me.LoadingCircleGenerate.OuterCircleRadius = 10
        Me.LoadingCircleGenerate.RotationSpeed = 100
        Me.LoadingCircleGenerate.Size = New System.Drawing.Size(41, 23)
        Me.LoadingCircleGenerate.SpokeThickness = 4
        Me.LoadingCircleGenerate.TabIndex = 12
        Me.LoadingCircleGenerate.Text = "LoadingCircle1"
        '
        'CheckBoxNotepad
        '
        Me.CheckBoxNotepad.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxNotepad.Checked = True
        Me.CheckBoxNotepad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxNotepad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxNotepad.Location = New System.Drawing.Point(233, 22)
        Me.CheckBoxNotepad.Name = "CheckBoxNotepad"
        Me.CheckBoxNotepad.Size = New System.Drawing.Size(179, 22)
        Me.CheckBoxNotepad.TabIndex = 11
        Me.CheckBoxNotepad.Text = "Open script in Notepad"
        '
        'ButtonGenerate
        '
        Me.ButtonGenerate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGenerate.Location = New System.Drawing.Point(28, 20)
        Me.ButtonGenerate.Name = "ButtonGenerate"
        Me.ButtonGenerate.Size = New System.Drawing.Size(138, 24)
        Me.ButtonGenerate.TabIndex = 10
        Me.ButtonGenerate.Text = "Generate"
        '
        'FormGenerateSQLpermissions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(521, 616)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBoxLink)
        Me.Controls.Add(Me.StatusBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "FormGenerateSQLpermissions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Melretro SQLpermissions"
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
