<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataConnect
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataConnect))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkUseTrusted = New System.Windows.Forms.CheckBox
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtDBName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.optDBOracle = New System.Windows.Forms.RadioButton
        Me.optDBMySQL = New System.Windows.Forms.RadioButton
        Me.optDBv2008 = New System.Windows.Forms.RadioButton
        Me.optDBv2000 = New System.Windows.Forms.RadioButton
        Me.txtDBPort = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Server Name:"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(98, 13)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(174, 20)
        Me.txtServer.TabIndex = 1
        Me.txtServer.Text = "(local)\MelvaLor"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(98, 64)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(174, 20)
        Me.txtUserName.TabIndex = 3
        Me.txtUserName.Text = "sa"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "User Name:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(98, 90)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword.ReadOnly = True
        Me.txtPassword.Size = New System.Drawing.Size(174, 20)
        Me.txtPassword.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Password:"
        '
        'chkUseTrusted
        '
        Me.chkUseTrusted.AutoSize = True
        Me.chkUseTrusted.Checked = True
        Me.chkUseTrusted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseTrusted.Location = New System.Drawing.Point(72, 191)
        Me.chkUseTrusted.Name = "chkUseTrusted"
        Me.chkUseTrusted.Size = New System.Drawing.Size(141, 17)
        Me.chkUseTrusted.TabIndex = 6
        Me.chkUseTrusted.Text = "Use Trusted Connection"
        Me.chkUseTrusted.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(16, 219)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(75, 23)
        Me.btnConnect.TabIndex = 7
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(197, 219)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtDBName
        '
        Me.txtDBName.Location = New System.Drawing.Point(98, 38)
        Me.txtDBName.Name = "txtDBName"
        Me.txtDBName.Size = New System.Drawing.Size(174, 20)
        Me.txtDBName.TabIndex = 27
        Me.txtDBName.Tag = ""
        Me.txtDBName.Text = "MelvaLor"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(12, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Database Name"
        '
        'optDBOracle
        '
        Me.optDBOracle.AutoSize = True
        Me.optDBOracle.BackColor = System.Drawing.Color.Transparent
        Me.optDBOracle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optDBOracle.Location = New System.Drawing.Point(195, 139)
        Me.optDBOracle.Name = "optDBOracle"
        Me.optDBOracle.Size = New System.Drawing.Size(87, 17)
        Me.optDBOracle.TabIndex = 46
        Me.optDBOracle.Text = "Oracle (Beta)"
        Me.optDBOracle.UseVisualStyleBackColor = False
        '
        'optDBMySQL
        '
        Me.optDBMySQL.AutoSize = True
        Me.optDBMySQL.BackColor = System.Drawing.Color.Transparent
        Me.optDBMySQL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optDBMySQL.Location = New System.Drawing.Point(98, 139)
        Me.optDBMySQL.Name = "optDBMySQL"
        Me.optDBMySQL.Size = New System.Drawing.Size(91, 17)
        Me.optDBMySQL.TabIndex = 45
        Me.optDBMySQL.Text = "MySQL (Beta)"
        Me.optDBMySQL.UseVisualStyleBackColor = False
        '
        'optDBv2008
        '
        Me.optDBv2008.AutoSize = True
        Me.optDBv2008.BackColor = System.Drawing.Color.Transparent
        Me.optDBv2008.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optDBv2008.Location = New System.Drawing.Point(193, 117)
        Me.optDBv2008.Name = "optDBv2008"
        Me.optDBv2008.Size = New System.Drawing.Size(79, 17)
        Me.optDBv2008.TabIndex = 44
        Me.optDBv2008.Text = "SQL v2008"
        Me.optDBv2008.UseVisualStyleBackColor = False
        '
        'optDBv2000
        '
        Me.optDBv2000.AutoSize = True
        Me.optDBv2000.BackColor = System.Drawing.Color.Transparent
        Me.optDBv2000.Checked = True
        Me.optDBv2000.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optDBv2000.Location = New System.Drawing.Point(98, 116)
        Me.optDBv2000.Name = "optDBv2000"
        Me.optDBv2000.Size = New System.Drawing.Size(79, 17)
        Me.optDBv2000.TabIndex = 43
        Me.optDBv2000.TabStop = True
        Me.optDBv2000.Text = "SQL v2000"
        Me.optDBv2000.UseVisualStyleBackColor = False
        '
        'txtDBPort
        '
        Me.txtDBPort.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDBPort.Location = New System.Drawing.Point(98, 162)
        Me.txtDBPort.Name = "txtDBPort"
        Me.txtDBPort.ReadOnly = True
        Me.txtDBPort.Size = New System.Drawing.Size(62, 20)
        Me.txtDBPort.TabIndex = 48
        Me.txtDBPort.TabStop = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label60.Location = New System.Drawing.Point(13, 164)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(60, 13)
        Me.Label60.TabIndex = 47
        Me.Label60.Text = "Server Port"
        '
        'frmDataConnect
        '
        Me.AcceptButton = Me.btnConnect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(290, 254)
        Me.Controls.Add(Me.txtDBPort)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.optDBOracle)
        Me.Controls.Add(Me.optDBMySQL)
        Me.Controls.Add(Me.optDBv2008)
        Me.Controls.Add(Me.optDBv2000)
        Me.Controls.Add(Me.txtDBName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.chkUseTrusted)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDataConnect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Connection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkUseTrusted As System.Windows.Forms.CheckBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtDBName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents optDBOracle As System.Windows.Forms.RadioButton
    Friend WithEvents optDBMySQL As System.Windows.Forms.RadioButton
    Friend WithEvents optDBv2008 As System.Windows.Forms.RadioButton
    Friend WithEvents optDBv2000 As System.Windows.Forms.RadioButton
    Friend WithEvents txtDBPort As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
End Class
