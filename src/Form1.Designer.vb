Partial Public Class Form1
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.cmdvalidate = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.usernamef = New System.Windows.Forms.TextBox()
        Me.passwdf = New System.Windows.Forms.TextBox()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.dummy0 = New System.Windows.Forms.MenuItem()
        Me.mnuvalidate = New System.Windows.Forms.MenuItem()
        Me.dummy1 = New System.Windows.Forms.MenuItem()
        Me.mnuupright = New System.Windows.Forms.MenuItem()
        Me.mnumimersql = New System.Windows.Forms.MenuItem()
        Me.mnuvaldator = New System.Windows.Forms.MenuItem()
        Me.mnuhelp = New System.Windows.Forms.MenuItem()
        Me.mnuabout = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.valoutput2 = New AxSHDocVw.AxWebBrowser()
        Me.inputsql = New System.Windows.Forms.TextBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.cmdreset = New System.Windows.Forms.Button()
        CType(Me.valoutput2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdvalidate
        '
        Me.cmdvalidate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdvalidate.Location = New System.Drawing.Point(16, 56)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.Size = New System.Drawing.Size(72, 24)
        Me.cmdvalidate.TabIndex = 4
        Me.cmdvalidate.Text = "Validate"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 23)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "User"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(280, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 23)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "password"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "SQL to Validate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Validator output"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'usernamef
        '
        Me.usernamef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.usernamef.Location = New System.Drawing.Point(96, 0)
        Me.usernamef.Name = "usernamef"
        Me.usernamef.Size = New System.Drawing.Size(184, 20)
        Me.usernamef.TabIndex = 1
        Me.usernamef.Text = "anonymous"
        '
        'passwdf
        '
        Me.passwdf.Enabled = False
        Me.passwdf.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.passwdf.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.passwdf.Location = New System.Drawing.Point(360, 0)
        Me.passwdf.Name = "passwdf"
        Me.passwdf.PasswordChar = Global.Microsoft.VisualBasic.ChrW(120)
        Me.passwdf.Size = New System.Drawing.Size(184, 20)
        Me.passwdf.TabIndex = 2
        Me.passwdf.Text = "password"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 379)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(616, 22)
        Me.StatusBar1.TabIndex = 15
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.dummy0, Me.dummy1})
        '
        'dummy0
        '
        Me.dummy0.Index = 0
        Me.dummy0.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuvalidate})
        Me.dummy0.Text = "Validate"
        '
        'mnuvalidate
        '
        Me.mnuvalidate.Index = 0
        Me.mnuvalidate.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnuvalidate.Text = "Validate SQL"
        '
        'dummy1
        '
        Me.dummy1.Index = 1
        Me.dummy1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuupright, Me.mnumimersql, Me.mnuvaldator, Me.mnuhelp, Me.mnuabout})
        Me.dummy1.Text = "About"
        '
        'mnuupright
        '
        Me.mnuupright.Index = 0
        Me.mnuupright.Text = "Upright on the web..."
        '
        'mnumimersql
        '
        Me.mnumimersql.Index = 1
        Me.mnumimersql.Text = "Mimer SQL on the web..."
        '
        'mnuvaldator
        '
        Me.mnuvaldator.Index = 2
        Me.mnuvaldator.Text = "The Validator on the web..."
        '
        'mnuhelp
        '
        Me.mnuhelp.Index = 3
        Me.mnuhelp.Text = "Using the Validator"
        '
        'mnuabout
        '
        Me.mnuabout.Index = 4
        Me.mnuabout.Text = "About the Validator"
        '
        'valoutput2
        '
        Me.valoutput2.Enabled = True
        Me.valoutput2.Location = New System.Drawing.Point(96, 200)
        Me.valoutput2.OcxState = CType(resources.GetObject("valoutput2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.valoutput2.Size = New System.Drawing.Size(520, 176)
        Me.valoutput2.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.valoutput2, "Output comes here")
        '
        'inputsql
        '
        Me.inputsql.Location = New System.Drawing.Point(96, 24)
        Me.inputsql.Multiline = True
        Me.inputsql.Name = "inputsql"
        Me.inputsql.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.inputsql.Size = New System.Drawing.Size(520, 176)
        Me.inputsql.TabIndex = 3
        Me.inputsql.Text = "Select * from someTable"
        Me.ToolTip1.SetToolTip(Me.inputsql, "Type your sql into this window")
        Me.inputsql.WordWrap = False
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(616, 3)
        Me.Splitter1.TabIndex = 16
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(0, 376)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(616, 3)
        Me.Splitter2.TabIndex = 17
        Me.Splitter2.TabStop = False
        '
        'cmdreset
        '
        Me.cmdreset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdreset.Location = New System.Drawing.Point(16, 96)
        Me.cmdreset.Name = "cmdreset"
        Me.cmdreset.Size = New System.Drawing.Size(72, 24)
        Me.cmdreset.TabIndex = 19
        Me.cmdreset.Text = "Reset"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(616, 401)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.inputsql, Me.cmdreset, Me.valoutput2, Me.Splitter2, Me.Splitter1, Me.StatusBar1, Me.passwdf, Me.usernamef, Me.Label6, Me.Label3, Me.Label2, Me.Label5, Me.cmdvalidate})
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(624, 456)
        Me.Name = "Form1"
        Me.Text = "Mimer SQL Validator DotNet"
        CType(Me.valoutput2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdvalidate As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents usernamef As System.Windows.Forms.TextBox
    Friend WithEvents passwdf As System.Windows.Forms.TextBox
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents dummy0 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuvalidate As System.Windows.Forms.MenuItem
    Friend WithEvents dummy1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuupright As System.Windows.Forms.MenuItem
    Friend WithEvents mnumimersql As System.Windows.Forms.MenuItem
    Friend WithEvents mnuvaldator As System.Windows.Forms.MenuItem
    Friend WithEvents mnuhelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuabout As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents valoutput2 As AxSHDocVw.AxWebBrowser
    Friend WithEvents inputsql As System.Windows.Forms.TextBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents cmdreset As System.Windows.Forms.Button
End Class
