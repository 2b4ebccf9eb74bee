<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnClear = New System.Windows.Forms.Button
        Me.BtnRemove = New System.Windows.Forms.Button
        Me.BtnAddFolderFiles = New System.Windows.Forms.Button
        Me.BtnAddFile = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BtnHighlight = New System.Windows.Forms.Button
        Me.lblStep = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CmbColor = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RbClearHighlight = New System.Windows.Forms.RadioButton
        Me.RbAddHighlight = New System.Windows.Forms.RadioButton
        Me.pnlAddHightlight = New System.Windows.Forms.Panel
        Me.txtKeys = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.BtnSaveKey = New System.Windows.Forms.Button
        Me.BtnImpKey = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddHightlight.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(830, 191)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "待处理文档"
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(3, 17)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(717, 171)
        Me.ListBox1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnClear)
        Me.Panel1.Controls.Add(Me.BtnRemove)
        Me.Panel1.Controls.Add(Me.BtnAddFolderFiles)
        Me.Panel1.Controls.Add(Me.BtnAddFile)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(720, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(107, 171)
        Me.Panel1.TabIndex = 0
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(7, 131)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(92, 23)
        Me.btnClear.TabIndex = 3
        Me.btnClear.Text = "清空列表"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'BtnRemove
        '
        Me.BtnRemove.Location = New System.Drawing.Point(7, 102)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(92, 23)
        Me.BtnRemove.TabIndex = 2
        Me.BtnRemove.Text = "移除"
        Me.BtnRemove.UseVisualStyleBackColor = True
        '
        'BtnAddFolderFiles
        '
        Me.BtnAddFolderFiles.Location = New System.Drawing.Point(7, 41)
        Me.BtnAddFolderFiles.Name = "BtnAddFolderFiles"
        Me.BtnAddFolderFiles.Size = New System.Drawing.Size(92, 23)
        Me.BtnAddFolderFiles.TabIndex = 1
        Me.BtnAddFolderFiles.Text = "文件夹添加"
        Me.BtnAddFolderFiles.UseVisualStyleBackColor = True
        '
        'BtnAddFile
        '
        Me.BtnAddFile.Location = New System.Drawing.Point(6, 12)
        Me.BtnAddFile.Name = "BtnAddFile"
        Me.BtnAddFile.Size = New System.Drawing.Size(92, 23)
        Me.BtnAddFile.TabIndex = 0
        Me.BtnAddFile.Text = "添加"
        Me.BtnAddFile.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnHighlight)
        Me.Panel2.Controls.Add(Me.lblStep)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(2, 366)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(830, 81)
        Me.Panel2.TabIndex = 1
        '
        'BtnHighlight
        '
        Me.BtnHighlight.Location = New System.Drawing.Point(349, 41)
        Me.BtnHighlight.Name = "BtnHighlight"
        Me.BtnHighlight.Size = New System.Drawing.Size(127, 31)
        Me.BtnHighlight.TabIndex = 1
        Me.BtnHighlight.Text = "设置"
        Me.BtnHighlight.UseVisualStyleBackColor = True
        '
        'lblStep
        '
        Me.lblStep.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStep.Location = New System.Drawing.Point(0, 0)
        Me.lblStep.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Padding = New System.Windows.Forms.Padding(3)
        Me.lblStep.Size = New System.Drawing.Size(830, 38)
        Me.lblStep.TabIndex = 0
        Me.lblStep.Text = "Label1"
        Me.lblStep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CmbColor)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.RbClearHighlight)
        Me.GroupBox2.Controls.Add(Me.RbAddHighlight)
        Me.GroupBox2.Controls.Add(Me.pnlAddHightlight)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(2, 193)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(830, 173)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "功能"
        '
        'CmbColor
        '
        Me.CmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmbColor.FormattingEnabled = True
        Me.CmbColor.Location = New System.Drawing.Point(276, 19)
        Me.CmbColor.Name = "CmbColor"
        Me.CmbColor.Size = New System.Drawing.Size(82, 20)
        Me.CmbColor.TabIndex = 8
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(231, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(39, 22)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(635, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "运行时请勿打开任何Word文档。"
        '
        'RbClearHighlight
        '
        Me.RbClearHighlight.AutoSize = True
        Me.RbClearHighlight.Location = New System.Drawing.Point(486, 23)
        Me.RbClearHighlight.Name = "RbClearHighlight"
        Me.RbClearHighlight.Size = New System.Drawing.Size(119, 16)
        Me.RbClearHighlight.TabIndex = 5
        Me.RbClearHighlight.TabStop = True
        Me.RbClearHighlight.Text = "擦除所有突出显示"
        Me.RbClearHighlight.UseVisualStyleBackColor = True
        '
        'RbAddHighlight
        '
        Me.RbAddHighlight.AutoSize = True
        Me.RbAddHighlight.Location = New System.Drawing.Point(21, 23)
        Me.RbAddHighlight.Name = "RbAddHighlight"
        Me.RbAddHighlight.Size = New System.Drawing.Size(215, 16)
        Me.RbAddHighlight.TabIndex = 4
        Me.RbAddHighlight.TabStop = True
        Me.RbAddHighlight.Text = "突出显示下面的内容（每行一项）："
        Me.RbAddHighlight.UseVisualStyleBackColor = True
        '
        'pnlAddHightlight
        '
        Me.pnlAddHightlight.Controls.Add(Me.txtKeys)
        Me.pnlAddHightlight.Controls.Add(Me.Panel3)
        Me.pnlAddHightlight.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlAddHightlight.Location = New System.Drawing.Point(3, 45)
        Me.pnlAddHightlight.Name = "pnlAddHightlight"
        Me.pnlAddHightlight.Size = New System.Drawing.Size(824, 125)
        Me.pnlAddHightlight.TabIndex = 3
        '
        'txtKeys
        '
        Me.txtKeys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtKeys.Location = New System.Drawing.Point(0, 0)
        Me.txtKeys.Multiline = True
        Me.txtKeys.Name = "txtKeys"
        Me.txtKeys.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtKeys.Size = New System.Drawing.Size(717, 125)
        Me.txtKeys.TabIndex = 4
        Me.txtKeys.WordWrap = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnSaveKey)
        Me.Panel3.Controls.Add(Me.BtnImpKey)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(717, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(107, 125)
        Me.Panel3.TabIndex = 3
        '
        'BtnSaveKey
        '
        Me.BtnSaveKey.Location = New System.Drawing.Point(7, 70)
        Me.BtnSaveKey.Name = "BtnSaveKey"
        Me.BtnSaveKey.Size = New System.Drawing.Size(92, 23)
        Me.BtnSaveKey.TabIndex = 1
        Me.BtnSaveKey.Text = "保存到"
        Me.BtnSaveKey.UseVisualStyleBackColor = True
        '
        'BtnImpKey
        '
        Me.BtnImpKey.Location = New System.Drawing.Point(7, 28)
        Me.BtnImpKey.Name = "BtnImpKey"
        Me.BtnImpKey.Size = New System.Drawing.Size(92, 23)
        Me.BtnImpKey.TabIndex = 0
        Me.BtnImpKey.Text = "导入"
        Me.BtnImpKey.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 449)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddHightlight.ResumeLayout(False)
        Me.pnlAddHightlight.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnAddFile As System.Windows.Forms.Button
    Friend WithEvents BtnAddFolderFiles As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnHighlight As System.Windows.Forms.Button
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents RbClearHighlight As System.Windows.Forms.RadioButton
    Friend WithEvents RbAddHighlight As System.Windows.Forms.RadioButton
    Friend WithEvents pnlAddHightlight As System.Windows.Forms.Panel
    Friend WithEvents txtKeys As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnSaveKey As System.Windows.Forms.Button
    Friend WithEvents BtnImpKey As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbColor As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
