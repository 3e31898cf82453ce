<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lstBefore = New System.Windows.Forms.ListBox()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lstAfter = New System.Windows.Forms.ListBox()
        Me.lblLines1 = New System.Windows.Forms.Label()
        Me.lblLines2 = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.prog = New System.Windows.Forms.ProgressBar()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstBefore
        '
        Me.lstBefore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstBefore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstBefore.FormattingEnabled = True
        Me.lstBefore.ItemHeight = 12
        Me.lstBefore.Location = New System.Drawing.Point(13, 49)
        Me.lstBefore.Name = "lstBefore"
        Me.lstBefore.Size = New System.Drawing.Size(232, 376)
        Me.lstBefore.TabIndex = 0
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(13, 12)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(75, 23)
        Me.btnLoad.TabIndex = 1
        Me.btnLoad.Text = "加载"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnProcess
        '
        Me.btnProcess.Location = New System.Drawing.Point(104, 12)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(75, 23)
        Me.btnProcess.TabIndex = 2
        Me.btnProcess.Text = "处理"
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(195, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lstAfter
        '
        Me.lstAfter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAfter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstAfter.FormattingEnabled = True
        Me.lstAfter.ItemHeight = 12
        Me.lstAfter.Location = New System.Drawing.Point(266, 49)
        Me.lstAfter.Name = "lstAfter"
        Me.lstAfter.Size = New System.Drawing.Size(228, 376)
        Me.lstAfter.Sorted = True
        Me.lstAfter.TabIndex = 4
        '
        'lblLines1
        '
        Me.lblLines1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLines1.AutoSize = True
        Me.lblLines1.Location = New System.Drawing.Point(11, 451)
        Me.lblLines1.Name = "lblLines1"
        Me.lblLines1.Size = New System.Drawing.Size(41, 12)
        Me.lblLines1.TabIndex = 5
        Me.lblLines1.Text = "行数："
        '
        'lblLines2
        '
        Me.lblLines2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLines2.AutoSize = True
        Me.lblLines2.Location = New System.Drawing.Point(264, 451)
        Me.lblLines2.Name = "lblLines2"
        Me.lblLines2.Size = New System.Drawing.Size(41, 12)
        Me.lblLines2.TabIndex = 5
        Me.lblLines2.Text = "行数："
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(287, 12)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 6
        Me.btnClear.Text = "全部清空"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'prog
        '
        Me.prog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prog.BackColor = System.Drawing.SystemColors.Highlight
        Me.prog.Location = New System.Drawing.Point(266, 438)
        Me.prog.Name = "prog"
        Me.prog.Size = New System.Drawing.Size(228, 10)
        Me.prog.Step = 1
        Me.prog.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prog.TabIndex = 7
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(383, 12)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(75, 23)
        Me.btnAbout.TabIndex = 8
        Me.btnAbout.Text = "关于"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(506, 472)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.prog)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.lblLines2)
        Me.Controls.Add(Me.lblLines1)
        Me.Controls.Add(Me.lstAfter)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnProcess)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.lstBefore)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(505, 444)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "列表查重"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstBefore As System.Windows.Forms.ListBox
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lstAfter As System.Windows.Forms.ListBox
    Friend WithEvents lblLines1 As System.Windows.Forms.Label
    Friend WithEvents lblLines2 As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents btnAbout As System.Windows.Forms.Button

End Class
