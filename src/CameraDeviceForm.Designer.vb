<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraDeviceForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraDeviceForm))
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ComboBoxDevice = New System.Windows.Forms.ComboBox
        Me.LabelNotice = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonApply = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButtonOk
        '
        Me.ButtonOk.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOk.Location = New System.Drawing.Point(12, 72)
        Me.ButtonOk.Name = "ButtonOK"
        Me.ButtonOk.Size = New System.Drawing.Size(100, 30)
        Me.ButtonOk.TabIndex = 5
        Me.ButtonOk.Text = "OK(&O)"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(132, 72)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 6
        Me.ButtonClose.Text = "閉じる(&C)"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ComboBoxDevice
        '
        Me.ComboBoxDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDevice.FormattingEnabled = True
        Me.ComboBoxDevice.Location = New System.Drawing.Point(58, 12)
        Me.ComboBoxDevice.Name = "ComboBoxDevice"
        Me.ComboBoxDevice.Size = New System.Drawing.Size(259, 21)
        Me.ComboBoxDevice.TabIndex = 4
        '
        'LabelNotice
        '
        Me.LabelNotice.AutoSize = True
        Me.LabelNotice.BackColor = System.Drawing.SystemColors.Control
        Me.LabelNotice.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelNotice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNotice.Location = New System.Drawing.Point(82, 41)
        Me.LabelNotice.Name = "LabelNotice"
        Me.LabelNotice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelNotice.Size = New System.Drawing.Size(187, 13)
        Me.LabelNotice.TabIndex = 7
        Me.LabelNotice.Text = "デスクトップのカメラデバイス一覧です"
        '
        'ButtonApply
        '
        Me.ButtonApply.Enabled = False
        Me.ButtonApply.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonApply.Location = New System.Drawing.Point(254, 72)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(100, 30)
        Me.ButtonApply.TabIndex = 29
        Me.ButtonApply.Text = "適用(&A)"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'CameraDeviceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 114)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.LabelNotice)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ComboBoxDevice)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1280, 150)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(316, 150)
        Me.Name = "CameraDeviceForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "カメラデバイス"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ComboBoxDevice As System.Windows.Forms.ComboBox
    Public WithEvents LabelNotice As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
End Class
