<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnVerify = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lvList = New System.Windows.Forms.ListView
        Me.Customer = New System.Windows.Forms.ColumnHeader
        Me.Company = New System.Windows.Forms.ColumnHeader
        Me.Bank = New System.Windows.Forms.ColumnHeader
        Me.TransDate = New System.Windows.Forms.ColumnHeader
        Me.Teller = New System.Windows.Forms.ColumnHeader
        Me.TransNo = New System.Windows.Forms.ColumnHeader
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnRepair = New System.Windows.Forms.Button
        Me.chkWriteLog = New System.Windows.Forms.CheckBox
        Me.p1 = New System.Windows.Forms.ProgressBar
        Me.btnAdvanced = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnVerify
        '
        Me.btnVerify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnVerify.Location = New System.Drawing.Point(1, 222)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(75, 23)
        Me.btnVerify.TabIndex = 0
        Me.btnVerify.Text = "Verify"
        Me.btnVerify.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-2, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Press the Verify button to begin"
        '
        'lvList
        '
        Me.lvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvList.CheckBoxes = True
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Customer, Me.Company, Me.Bank, Me.TransDate, Me.Teller, Me.TransNo})
        Me.lvList.FullRowSelect = True
        Me.lvList.GridLines = True
        Me.lvList.Location = New System.Drawing.Point(1, 25)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(477, 191)
        Me.lvList.TabIndex = 2
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'Customer
        '
        Me.Customer.Text = "Customer"
        Me.Customer.Width = 141
        '
        'Company
        '
        Me.Company.Text = "Company"
        Me.Company.Width = 144
        '
        'Bank
        '
        Me.Bank.Text = "Bank"
        Me.Bank.Width = 151
        '
        'TransDate
        '
        Me.TransDate.Text = "TransDate"
        Me.TransDate.Width = 113
        '
        'Teller
        '
        Me.Teller.Text = "Teller"
        Me.Teller.Width = 102
        '
        'TransNo
        '
        Me.TransNo.Text = "TransNo"
        Me.TransNo.Width = 100
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(403, 222)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnRepair
        '
        Me.btnRepair.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRepair.Enabled = False
        Me.btnRepair.Location = New System.Drawing.Point(188, 222)
        Me.btnRepair.Name = "btnRepair"
        Me.btnRepair.Size = New System.Drawing.Size(104, 23)
        Me.btnRepair.TabIndex = 4
        Me.btnRepair.Text = "Repair Selected"
        Me.btnRepair.UseVisualStyleBackColor = True
        '
        'chkWriteLog
        '
        Me.chkWriteLog.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkWriteLog.AutoSize = True
        Me.chkWriteLog.Checked = True
        Me.chkWriteLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWriteLog.Location = New System.Drawing.Point(175, 252)
        Me.chkWriteLog.Name = "chkWriteLog"
        Me.chkWriteLog.Size = New System.Drawing.Size(130, 17)
        Me.chkWriteLog.TabIndex = 5
        Me.chkWriteLog.Text = "Write repairs to log file"
        Me.chkWriteLog.UseVisualStyleBackColor = True
        '
        'p1
        '
        Me.p1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.p1.Location = New System.Drawing.Point(1, 275)
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(477, 23)
        Me.p1.TabIndex = 6
        Me.p1.Visible = False
        '
        'btnAdvanced
        '
        Me.btnAdvanced.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdvanced.Location = New System.Drawing.Point(403, 252)
        Me.btnAdvanced.Name = "btnAdvanced"
        Me.btnAdvanced.Size = New System.Drawing.Size(75, 23)
        Me.btnAdvanced.TabIndex = 7
        Me.btnAdvanced.Text = "Advanced"
        Me.btnAdvanced.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1, 252)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 301)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnAdvanced)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.chkWriteLog)
        Me.Controls.Add(Me.btnRepair)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lvList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnVerify)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TeraCash Data Repair Tool"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnVerify As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvList As System.Windows.Forms.ListView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnRepair As System.Windows.Forms.Button
    Friend WithEvents chkWriteLog As System.Windows.Forms.CheckBox
    Friend WithEvents Customer As System.Windows.Forms.ColumnHeader
    Friend WithEvents Company As System.Windows.Forms.ColumnHeader
    Friend WithEvents Bank As System.Windows.Forms.ColumnHeader
    Friend WithEvents TransDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents Teller As System.Windows.Forms.ColumnHeader
    Friend WithEvents TransNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents p1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnAdvanced As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
