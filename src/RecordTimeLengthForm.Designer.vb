<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecordTimeLengthForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RecordTimeLengthForm))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ComboBoxRecordTimeLengthMinute = New System.Windows.Forms.ComboBox()
        Me.ComboBoxRecordTimeLengthHour = New System.Windows.Forms.ComboBox()
        Me.ComboBoxRecordTimeLengthSecond = New System.Windows.Forms.ComboBox()
        Me.LabelRecordTimeLengthHour = New System.Windows.Forms.Label()
        Me.LabelRecordTimeLengthMinute = New System.Windows.Forms.Label()
        Me.LabelRecordTimeLengthSecond = New System.Windows.Forms.Label()
        Me.LabelRecordTimeLengthNotice = New System.Windows.Forms.Label()
        Me.LabelRecordTimeLengthDay = New System.Windows.Forms.Label()
        Me.ComboBoxRecordTimeLengthDay = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(142, 100)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 15
        Me.ButtonClose.Text = "关闭(&C)"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(10, 100)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 30)
        Me.ButtonOK.TabIndex = 14
        Me.ButtonOK.Text = "确定(&K)"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ComboBoxRecordTimeLengthMinute
        '
        Me.ComboBoxRecordTimeLengthMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRecordTimeLengthMinute.FormattingEnabled = True
        Me.ComboBoxRecordTimeLengthMinute.Location = New System.Drawing.Point(193, 39)
        Me.ComboBoxRecordTimeLengthMinute.Name = "ComboBoxRecordTimeLengthMinute"
        Me.ComboBoxRecordTimeLengthMinute.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxRecordTimeLengthMinute.TabIndex = 19
        '
        'ComboBoxRecordTimeLengthHour
        '
        Me.ComboBoxRecordTimeLengthHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRecordTimeLengthHour.FormattingEnabled = True
        Me.ComboBoxRecordTimeLengthHour.Location = New System.Drawing.Point(101, 39)
        Me.ComboBoxRecordTimeLengthHour.Name = "ComboBoxRecordTimeLengthHour"
        Me.ComboBoxRecordTimeLengthHour.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxRecordTimeLengthHour.TabIndex = 18
        '
        'ComboBoxRecordTimeLengthSecond
        '
        Me.ComboBoxRecordTimeLengthSecond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRecordTimeLengthSecond.FormattingEnabled = True
        Me.ComboBoxRecordTimeLengthSecond.Location = New System.Drawing.Point(286, 39)
        Me.ComboBoxRecordTimeLengthSecond.Name = "ComboBoxRecordTimeLengthSecond"
        Me.ComboBoxRecordTimeLengthSecond.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxRecordTimeLengthSecond.TabIndex = 17
        '
        'LabelRecordTimeLengthHour
        '
        Me.LabelRecordTimeLengthHour.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRecordTimeLengthHour.Location = New System.Drawing.Point(101, 11)
        Me.LabelRecordTimeLengthHour.Name = "LabelRecordTimeLengthHour"
        Me.LabelRecordTimeLengthHour.Size = New System.Drawing.Size(70, 17)
        Me.LabelRecordTimeLengthHour.TabIndex = 20
        Me.LabelRecordTimeLengthHour.Text = "小时"
        Me.LabelRecordTimeLengthHour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRecordTimeLengthMinute
        '
        Me.LabelRecordTimeLengthMinute.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRecordTimeLengthMinute.Location = New System.Drawing.Point(193, 11)
        Me.LabelRecordTimeLengthMinute.Name = "LabelRecordTimeLengthMinute"
        Me.LabelRecordTimeLengthMinute.Size = New System.Drawing.Size(70, 17)
        Me.LabelRecordTimeLengthMinute.TabIndex = 21
        Me.LabelRecordTimeLengthMinute.Text = "分钟"
        Me.LabelRecordTimeLengthMinute.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRecordTimeLengthSecond
        '
        Me.LabelRecordTimeLengthSecond.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRecordTimeLengthSecond.Location = New System.Drawing.Point(286, 11)
        Me.LabelRecordTimeLengthSecond.Name = "LabelRecordTimeLengthSecond"
        Me.LabelRecordTimeLengthSecond.Size = New System.Drawing.Size(70, 17)
        Me.LabelRecordTimeLengthSecond.TabIndex = 22
        Me.LabelRecordTimeLengthSecond.Text = "秒"
        Me.LabelRecordTimeLengthSecond.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRecordTimeLengthNotice
        '
        Me.LabelRecordTimeLengthNotice.Location = New System.Drawing.Point(48, 70)
        Me.LabelRecordTimeLengthNotice.Name = "LabelRecordTimeLengthNotice"
        Me.LabelRecordTimeLengthNotice.Size = New System.Drawing.Size(270, 13)
        Me.LabelRecordTimeLengthNotice.TabIndex = 23
        Me.LabelRecordTimeLengthNotice.Text = "注意:修改人工录制的时间长度不能为 0,至少为1秒钟."
        Me.LabelRecordTimeLengthNotice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRecordTimeLengthDay
        '
        Me.LabelRecordTimeLengthDay.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRecordTimeLengthDay.Location = New System.Drawing.Point(15, 11)
        Me.LabelRecordTimeLengthDay.Name = "LabelRecordTimeLengthDay"
        Me.LabelRecordTimeLengthDay.Size = New System.Drawing.Size(70, 17)
        Me.LabelRecordTimeLengthDay.TabIndex = 25
        Me.LabelRecordTimeLengthDay.Text = "天"
        Me.LabelRecordTimeLengthDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBoxRecordTimeLengthDay
        '
        Me.ComboBoxRecordTimeLengthDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRecordTimeLengthDay.FormattingEnabled = True
        Me.ComboBoxRecordTimeLengthDay.Location = New System.Drawing.Point(15, 39)
        Me.ComboBoxRecordTimeLengthDay.Name = "ComboBoxRecordTimeLengthDay"
        Me.ComboBoxRecordTimeLengthDay.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxRecordTimeLengthDay.TabIndex = 24
        '
        'ButtonApply
        '
        Me.ButtonApply.Enabled = False
        Me.ButtonApply.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonApply.Location = New System.Drawing.Point(270, 100)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(100, 30)
        Me.ButtonApply.TabIndex = 26
        Me.ButtonApply.Text = "应用(&A)"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'RecordTimeLengthForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 147)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.LabelRecordTimeLengthDay)
        Me.Controls.Add(Me.ComboBoxRecordTimeLengthDay)
        Me.Controls.Add(Me.LabelRecordTimeLengthNotice)
        Me.Controls.Add(Me.LabelRecordTimeLengthSecond)
        Me.Controls.Add(Me.LabelRecordTimeLengthMinute)
        Me.Controls.Add(Me.LabelRecordTimeLengthHour)
        Me.Controls.Add(Me.ComboBoxRecordTimeLengthMinute)
        Me.Controls.Add(Me.ComboBoxRecordTimeLengthHour)
        Me.Controls.Add(Me.ComboBoxRecordTimeLengthSecond)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(398, 183)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(398, 183)
        Me.Name = "RecordTimeLengthForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "人工录制时间设置"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ComboBoxRecordTimeLengthMinute As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxRecordTimeLengthHour As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxRecordTimeLengthSecond As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRecordTimeLengthHour As System.Windows.Forms.Label
    Friend WithEvents LabelRecordTimeLengthMinute As System.Windows.Forms.Label
    Friend WithEvents LabelRecordTimeLengthSecond As System.Windows.Forms.Label
    Friend WithEvents LabelRecordTimeLengthNotice As System.Windows.Forms.Label
    Friend WithEvents LabelRecordTimeLengthDay As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRecordTimeLengthDay As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
End Class
