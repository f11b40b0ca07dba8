Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvanced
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdvanced))
        Me.btnExecute = New System.Windows.Forms.Button
        Me.chkNoIndex = New System.Windows.Forms.CheckBox
        Me.txtSQL = New System.Windows.Forms.TextBox
        Me.btnDBCCRepair = New System.Windows.Forms.Button
        Me.optRepairAllowLoss = New System.Windows.Forms.RadioButton
        Me.optRepairFast = New System.Windows.Forms.RadioButton
        Me.optRepairRebuild = New System.Windows.Forms.RadioButton
        Me.optCheckOnly = New System.Windows.Forms.RadioButton
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblResults = New System.Windows.Forms.Label
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExecute
        '
        Me.btnExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecute.Location = New System.Drawing.Point(548, 81)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(116, 23)
        Me.btnExecute.TabIndex = 1
        Me.btnExecute.Text = "Execute Command"
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'chkNoIndex
        '
        Me.chkNoIndex.AutoSize = True
        Me.chkNoIndex.Location = New System.Drawing.Point(8, 97)
        Me.chkNoIndex.Name = "chkNoIndex"
        Me.chkNoIndex.Size = New System.Drawing.Size(81, 17)
        Me.chkNoIndex.TabIndex = 2
        Me.chkNoIndex.Text = "NO_INDEX"
        Me.chkNoIndex.UseVisualStyleBackColor = True
        Me.chkNoIndex.Visible = False
        '
        'txtSQL
        '
        Me.txtSQL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQL.Location = New System.Drawing.Point(8, 5)
        Me.txtSQL.Multiline = True
        Me.txtSQL.Name = "txtSQL"
        Me.txtSQL.Size = New System.Drawing.Size(656, 71)
        Me.txtSQL.TabIndex = 3
        '
        'btnDBCCRepair
        '
        Me.btnDBCCRepair.Location = New System.Drawing.Point(8, 164)
        Me.btnDBCCRepair.Name = "btnDBCCRepair"
        Me.btnDBCCRepair.Size = New System.Drawing.Size(116, 23)
        Me.btnDBCCRepair.TabIndex = 4
        Me.btnDBCCRepair.Text = "DBCC Repair"
        Me.btnDBCCRepair.UseVisualStyleBackColor = True
        '
        'optRepairAllowLoss
        '
        Me.optRepairAllowLoss.AutoSize = True
        Me.optRepairAllowLoss.Location = New System.Drawing.Point(110, 143)
        Me.optRepairAllowLoss.Name = "optRepairAllowLoss"
        Me.optRepairAllowLoss.Size = New System.Drawing.Size(178, 17)
        Me.optRepairAllowLoss.TabIndex = 5
        Me.optRepairAllowLoss.Text = "REPAIR_ALLOW_DATA_LOSS"
        Me.optRepairAllowLoss.UseVisualStyleBackColor = True
        '
        'optRepairFast
        '
        Me.optRepairFast.AutoSize = True
        Me.optRepairFast.Location = New System.Drawing.Point(8, 143)
        Me.optRepairFast.Name = "optRepairFast"
        Me.optRepairFast.Size = New System.Drawing.Size(98, 17)
        Me.optRepairFast.TabIndex = 6
        Me.optRepairFast.Text = "REPAIR_FAST"
        Me.optRepairFast.UseVisualStyleBackColor = True
        '
        'optRepairRebuild
        '
        Me.optRepairRebuild.AutoSize = True
        Me.optRepairRebuild.Location = New System.Drawing.Point(110, 120)
        Me.optRepairRebuild.Name = "optRepairRebuild"
        Me.optRepairRebuild.Size = New System.Drawing.Size(118, 17)
        Me.optRepairRebuild.TabIndex = 7
        Me.optRepairRebuild.Text = "REPAIR_REBUILD"
        Me.optRepairRebuild.UseVisualStyleBackColor = True
        '
        'optCheckOnly
        '
        Me.optCheckOnly.AutoSize = True
        Me.optCheckOnly.Checked = True
        Me.optCheckOnly.Location = New System.Drawing.Point(8, 120)
        Me.optCheckOnly.Name = "optCheckOnly"
        Me.optCheckOnly.Size = New System.Drawing.Size(96, 17)
        Me.optCheckOnly.TabIndex = 8
        Me.optCheckOnly.TabStop = True
        Me.optCheckOnly.Text = "CHECK_ONLY"
        Me.optCheckOnly.UseVisualStyleBackColor = True
        '
        'dg1
        '
        Me.dg1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(8, 194)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(656, 252)
        Me.dg1.TabIndex = 9
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(632, 447)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(32, 23)
        Me.btnExport.TabIndex = 10
        Me.btnExport.Text = ">>"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(8, 447)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblResults
        '
        Me.lblResults.Location = New System.Drawing.Point(95, 447)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(531, 26)
        Me.lblResults.TabIndex = 12
        Me.lblResults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAdvanced
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 471)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.optCheckOnly)
        Me.Controls.Add(Me.optRepairRebuild)
        Me.Controls.Add(Me.optRepairFast)
        Me.Controls.Add(Me.optRepairAllowLoss)
        Me.Controls.Add(Me.btnDBCCRepair)
        Me.Controls.Add(Me.txtSQL)
        Me.Controls.Add(Me.chkNoIndex)
        Me.Controls.Add(Me.btnExecute)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAdvanced"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced Data Diagnostics"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents chkNoIndex As System.Windows.Forms.CheckBox
    Friend WithEvents txtSQL As System.Windows.Forms.TextBox
    Friend WithEvents btnDBCCRepair As System.Windows.Forms.Button
    Friend WithEvents optRepairAllowLoss As System.Windows.Forms.RadioButton
    Friend WithEvents optRepairFast As System.Windows.Forms.RadioButton
    Friend WithEvents optRepairRebuild As System.Windows.Forms.RadioButton
    Friend WithEvents optCheckOnly As System.Windows.Forms.RadioButton
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblResults As System.Windows.Forms.Label
End Class
