<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AverageSplitForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AverageSplitForm))
        Me.LabelSplitSecond = New System.Windows.Forms.Label
        Me.LabelSplitMinute = New System.Windows.Forms.Label
        Me.LabelSplitHour = New System.Windows.Forms.Label
        Me.ComboBoxSplitMinute = New System.Windows.Forms.ComboBox
        Me.ComboBoxSplitHour = New System.Windows.Forms.ComboBox
        Me.ComboBoxSplitSecond = New System.Windows.Forms.ComboBox
        Me.LabelSourceFileName = New System.Windows.Forms.Label
        Me.LabelSourceFile = New System.Windows.Forms.Label
        Me.LabelSplitState = New System.Windows.Forms.Label
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.LabelFileIndex = New System.Windows.Forms.Label
        Me.ButtonSplit = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ProgressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LabelOutputFolderName = New System.Windows.Forms.Label
        Me.LabelOutputFolder = New System.Windows.Forms.Label
        Me.LabelPerClip = New System.Windows.Forms.Label
        Me.ButtonStop = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelElapsedtime = New System.Windows.Forms.Label
        Me.LabelElapsedtimeText = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelSplitSecond
        '
        Me.LabelSplitSecond.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSplitSecond.Location = New System.Drawing.Point(256, 82)
        Me.LabelSplitSecond.Name = "LabelSplitSecond"
        Me.LabelSplitSecond.Size = New System.Drawing.Size(70, 17)
        Me.LabelSplitSecond.TabIndex = 100
        Me.LabelSplitSecond.Text = "秒"
        Me.LabelSplitSecond.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSplitMinute
        '
        Me.LabelSplitMinute.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSplitMinute.Location = New System.Drawing.Point(166, 82)
        Me.LabelSplitMinute.Name = "LabelSplitMinute"
        Me.LabelSplitMinute.Size = New System.Drawing.Size(70, 17)
        Me.LabelSplitMinute.TabIndex = 99
        Me.LabelSplitMinute.Text = "分"
        Me.LabelSplitMinute.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSplitHour
        '
        Me.LabelSplitHour.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSplitHour.Location = New System.Drawing.Point(80, 82)
        Me.LabelSplitHour.Name = "LabelSplitHour"
        Me.LabelSplitHour.Size = New System.Drawing.Size(70, 17)
        Me.LabelSplitHour.TabIndex = 98
        Me.LabelSplitHour.Text = "时"
        Me.LabelSplitHour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBoxSplitMinute
        '
        Me.ComboBoxSplitMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSplitMinute.FormattingEnabled = True
        Me.ComboBoxSplitMinute.Location = New System.Drawing.Point(166, 108)
        Me.ComboBoxSplitMinute.Name = "ComboBoxSplitMinute"
        Me.ComboBoxSplitMinute.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxSplitMinute.TabIndex = 97
        '
        'ComboBoxSplitHour
        '
        Me.ComboBoxSplitHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSplitHour.FormattingEnabled = True
        Me.ComboBoxSplitHour.Location = New System.Drawing.Point(80, 108)
        Me.ComboBoxSplitHour.Name = "ComboBoxSplitHour"
        Me.ComboBoxSplitHour.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxSplitHour.TabIndex = 96
        '
        'ComboBoxSplitSecond
        '
        Me.ComboBoxSplitSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSplitSecond.FormattingEnabled = True
        Me.ComboBoxSplitSecond.Location = New System.Drawing.Point(256, 108)
        Me.ComboBoxSplitSecond.Name = "ComboBoxSplitSecond"
        Me.ComboBoxSplitSecond.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxSplitSecond.TabIndex = 95
        '
        'LabelSourceFileName
        '
        Me.LabelSourceFileName.AutoSize = True
        Me.LabelSourceFileName.Location = New System.Drawing.Point(18, 24)
        Me.LabelSourceFileName.Name = "LabelSourceFileName"
        Me.LabelSourceFileName.Size = New System.Drawing.Size(85, 13)
        Me.LabelSourceFileName.TabIndex = 93
        Me.LabelSourceFileName.Text = "录制文件名："
        '
        'LabelSourceFile
        '
        Me.LabelSourceFile.AutoSize = True
        Me.LabelSourceFile.Location = New System.Drawing.Point(18, 9)
        Me.LabelSourceFile.Name = "LabelSourceFile"
        Me.LabelSourceFile.Size = New System.Drawing.Size(60, 13)
        Me.LabelSourceFile.TabIndex = 92
        Me.LabelSourceFile.Text = "录制文件："
        '
        'LabelSplitState
        '
        Me.LabelSplitState.Location = New System.Drawing.Point(1, 144)
        Me.LabelSplitState.Name = "LabelSplitState"
        Me.LabelSplitState.Size = New System.Drawing.Size(88, 13)
        Me.LabelSplitState.TabIndex = 91
        Me.LabelSplitState.Text = "处理情况："
        Me.LabelSplitState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(95, 144)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(212, 13)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.TabIndex = 90
        '
        'LabelFileIndex
        '
        Me.LabelFileIndex.AutoSize = True
        Me.LabelFileIndex.Location = New System.Drawing.Point(313, 144)
        Me.LabelFileIndex.Name = "LabelFileIndex"
        Me.LabelFileIndex.Size = New System.Drawing.Size(13, 13)
        Me.LabelFileIndex.TabIndex = 89
        Me.LabelFileIndex.Text = "0"
        '
        'ButtonSplit
        '
        Me.ButtonSplit.Location = New System.Drawing.Point(36, 185)
        Me.ButtonSplit.Name = "ButtonSplit"
        Me.ButtonSplit.Size = New System.Drawing.Size(100, 30)
        Me.ButtonSplit.TabIndex = 88
        Me.ButtonSplit.Text = "开始分割"
        Me.ButtonSplit.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(298, 185)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 101
        Me.ButtonClose.Text = "关闭"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ProgressTimer
        '
        '
        'LabelOutputFolderName
        '
        Me.LabelOutputFolderName.AutoSize = True
        Me.LabelOutputFolderName.Location = New System.Drawing.Point(18, 65)
        Me.LabelOutputFolderName.Name = "LabelOutputFolderName"
        Me.LabelOutputFolderName.Size = New System.Drawing.Size(85, 13)
        Me.LabelOutputFolderName.TabIndex = 103
        Me.LabelOutputFolderName.Text = "录制文件名："
        '
        'LabelOutputFolder
        '
        Me.LabelOutputFolder.AutoSize = True
        Me.LabelOutputFolder.Location = New System.Drawing.Point(18, 46)
        Me.LabelOutputFolder.Name = "LabelOutputFolder"
        Me.LabelOutputFolder.Size = New System.Drawing.Size(71, 13)
        Me.LabelOutputFolder.TabIndex = 102
        Me.LabelOutputFolder.Text = "输出文件："
        '
        'LabelPerClip
        '
        Me.LabelPerClip.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!)
        Me.LabelPerClip.Location = New System.Drawing.Point(-2, 113)
        Me.LabelPerClip.Name = "LabelPerClip"
        Me.LabelPerClip.Size = New System.Drawing.Size(76, 16)
        Me.LabelPerClip.TabIndex = 104
        Me.LabelPerClip.Text = "每段时长："
        Me.LabelPerClip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonStop
        '
        Me.ButtonStop.Enabled = False
        Me.ButtonStop.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStop.Location = New System.Drawing.Point(161, 185)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(100, 30)
        Me.ButtonStop.TabIndex = 105
        Me.ButtonStop.Text = "中止分割"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'LabelElapsedtime
        '
        Me.LabelElapsedtime.Location = New System.Drawing.Point(95, 160)
        Me.LabelElapsedtime.Name = "LabelElapsedtime"
        Me.LabelElapsedtime.Size = New System.Drawing.Size(212, 13)
        Me.LabelElapsedtime.TabIndex = 107
        Me.LabelElapsedtime.Text = "0"
        Me.LabelElapsedtime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelElapsedtimeText
        '
        Me.LabelElapsedtimeText.Location = New System.Drawing.Point(1, 160)
        Me.LabelElapsedtimeText.Name = "LabelElapsedtimeText"
        Me.LabelElapsedtimeText.Size = New System.Drawing.Size(88, 13)
        Me.LabelElapsedtimeText.TabIndex = 108
        Me.LabelElapsedtimeText.Text = "已用时间："
        Me.LabelElapsedtimeText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AverageSplitForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 218)
        Me.Controls.Add(Me.LabelElapsedtimeText)
        Me.Controls.Add(Me.LabelElapsedtime)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.LabelPerClip)
        Me.Controls.Add(Me.LabelOutputFolderName)
        Me.Controls.Add(Me.LabelOutputFolder)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.LabelSplitSecond)
        Me.Controls.Add(Me.LabelSplitMinute)
        Me.Controls.Add(Me.LabelSplitHour)
        Me.Controls.Add(Me.ComboBoxSplitMinute)
        Me.Controls.Add(Me.ComboBoxSplitHour)
        Me.Controls.Add(Me.ComboBoxSplitSecond)
        Me.Controls.Add(Me.LabelSourceFileName)
        Me.Controls.Add(Me.LabelSourceFile)
        Me.Controls.Add(Me.LabelSplitState)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.LabelFileIndex)
        Me.Controls.Add(Me.ButtonSplit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AverageSplitForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "分割录制文件"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelSplitSecond As System.Windows.Forms.Label '秒标识
    Friend WithEvents LabelSplitMinute As System.Windows.Forms.Label '分标识
    Friend WithEvents LabelSplitHour As System.Windows.Forms.Label '时标识
    Friend WithEvents ComboBoxSplitMinute As System.Windows.Forms.ComboBox  '二位时间值
    Friend WithEvents ComboBoxSplitHour As System.Windows.Forms.ComboBox  '时间值
    Friend WithEvents ComboBoxSplitSecond As System.Windows.Forms.ComboBox  '二位时间值
    Friend WithEvents LabelSourceFileName As System.Windows.Forms.Label '录制文件名
    Friend WithEvents LabelSourceFile As System.Windows.Forms.Label '录制文件
    Friend WithEvents LabelSplitState As System.Windows.Forms.Label '处理状态
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar '处理情况
    Friend WithEvents LabelFileIndex As System.Windows.Forms.Label '文件序号
    Friend WithEvents ButtonSplit As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ProgressTimer As System.Windows.Forms.Timer
    Friend WithEvents LabelOutputFolderName As System.Windows.Forms.Label
    Friend WithEvents LabelOutputFolder As System.Windows.Forms.Label '文件夹
    Friend WithEvents LabelPerClip As System.Windows.Forms.Label
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelElapsedtime As System.Windows.Forms.Label
    Friend WithEvents LabelElapsedtimeText As System.Windows.Forms.Label
End Class
