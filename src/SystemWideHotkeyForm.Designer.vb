<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SystemWideHotkeyForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SystemWideHotkeyForm))
        Me.RecVoiceModifiersBox = New System.Windows.Forms.ComboBox()
        Me.RecVoiceCheckBox = New System.Windows.Forms.CheckBox()
        Me.RecVoiceKeyBox = New System.Windows.Forms.ComboBox()
        Me.RecVoiceKeyLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.RecScreenKeyLabel = New System.Windows.Forms.Label()
        Me.RecScreenKeyBox = New System.Windows.Forms.ComboBox()
        Me.RecScreenCheckBox = New System.Windows.Forms.CheckBox()
        Me.RecScreenModifiersBox = New System.Windows.Forms.ComboBox()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RecVoiceModifiersBox
        '
        Me.RecVoiceModifiersBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RecVoiceModifiersBox.Enabled = False
        Me.RecVoiceModifiersBox.FormattingEnabled = True
        Me.RecVoiceModifiersBox.Location = New System.Drawing.Point(60, 99)
        Me.RecVoiceModifiersBox.Name = "ComboBoxRecVoiceModifiers"
        Me.RecVoiceModifiersBox.Size = New System.Drawing.Size(128, 21)
        Me.RecVoiceModifiersBox.TabIndex = 0
        '
        'RecVoiceCheckBox
        '
        Me.RecVoiceCheckBox.AutoSize = True
        Me.RecVoiceCheckBox.BackColor = System.Drawing.Color.LightGray
        Me.RecVoiceCheckBox.Location = New System.Drawing.Point(60, 76)
        Me.RecVoiceCheckBox.Name = "CheckBoxRecVoice"
        Me.RecVoiceCheckBox.Size = New System.Drawing.Size(206, 17)
        Me.RecVoiceCheckBox.TabIndex = 1
        Me.RecVoiceCheckBox.Text = "Change system-wide hotkey for Record Voice"
        Me.RecVoiceCheckBox.UseVisualStyleBackColor = False
        '
        'RecVoiceKeyBox
        '
        Me.RecVoiceKeyBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RecVoiceKeyBox.Enabled = False
        Me.RecVoiceKeyBox.FormattingEnabled = True
        Me.RecVoiceKeyBox.Location = New System.Drawing.Point(236, 99)
        Me.RecVoiceKeyBox.Name = "ComboBoxRecVoiceKey"
        Me.RecVoiceKeyBox.Size = New System.Drawing.Size(70, 21)
        Me.RecVoiceKeyBox.TabIndex = 3
        '
        'RecVoiceKeyLabel
        '
        Me.RecVoiceKeyLabel.AutoSize = True
        Me.RecVoiceKeyLabel.Location = New System.Drawing.Point(202, 107)
        Me.RecVoiceKeyLabel.Name = "LabelRecVoiceKey"
        Me.RecVoiceKeyLabel.Size = New System.Drawing.Size(28, 13)
        Me.RecVoiceKeyLabel.TabIndex = 4
        Me.RecVoiceKeyLabel.Text = "Key"
        '
        'CloseButton
        '
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(161, 133)
        Me.CloseButton.Name = "ButtonClose"
        Me.CloseButton.Size = New System.Drawing.Size(100, 30)
        Me.CloseButton.TabIndex = 13
        Me.CloseButton.Text = "Close form"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(29, 133)
        Me.OkButton.Name = "ButtonOK"
        Me.OkButton.Size = New System.Drawing.Size(100, 30)
        Me.OkButton.TabIndex = 12
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'RecScreenKeyLabel
        '
        Me.RecScreenKeyLabel.AutoSize = True
        Me.RecScreenKeyLabel.Location = New System.Drawing.Point(202, 43)
        Me.RecScreenKeyLabel.Name = "LabelRecScreenKey"
        Me.RecScreenKeyLabel.Size = New System.Drawing.Size(28, 13)
        Me.RecScreenKeyLabel.TabIndex = 17
        Me.RecScreenKeyLabel.Text = "Key"
        '
        'RecScreenKeyBox
        '
        Me.RecScreenKeyBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RecScreenKeyBox.Enabled = False
        Me.RecScreenKeyBox.FormattingEnabled = True
        Me.RecScreenKeyBox.Location = New System.Drawing.Point(236, 35)
        Me.RecScreenKeyBox.Name = "ComboBoxRecScreenKey"
        Me.RecScreenKeyBox.Size = New System.Drawing.Size(70, 21)
        Me.RecScreenKeyBox.TabIndex = 16
        '
        'RecScreenCheckBox
        '
        Me.RecScreenCheckBox.AutoSize = True
        Me.RecScreenCheckBox.BackColor = System.Drawing.Color.LimeGreen
        Me.RecScreenCheckBox.Location = New System.Drawing.Point(60, 12)
        Me.RecScreenCheckBox.Name = "CheckBoxRecScreen"
        Me.RecScreenCheckBox.Size = New System.Drawing.Size(213, 17)
        Me.RecScreenCheckBox.TabIndex = 15
        Me.RecScreenCheckBox.Text = "Change system-wide hotkey for Record"
        Me.RecScreenCheckBox.UseVisualStyleBackColor = False
        '
        'RecScreenModifiersBox
        '
        Me.RecScreenModifiersBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RecScreenModifiersBox.Enabled = False
        Me.RecScreenModifiersBox.FormattingEnabled = True
        Me.RecScreenModifiersBox.Location = New System.Drawing.Point(60, 35)
        Me.RecScreenModifiersBox.Name = "ComboBoxRecScreenModifiers"
        Me.RecScreenModifiersBox.Size = New System.Drawing.Size(128, 21)
        Me.RecScreenModifiersBox.TabIndex = 14
        '
        'ApplyButton
        '
        Me.ApplyButton.Enabled = False
        Me.ApplyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.Location = New System.Drawing.Point(282, 133)
        Me.ApplyButton.Name = "ButtonApply"
        Me.ApplyButton.Size = New System.Drawing.Size(100, 30)
        Me.ApplyButton.TabIndex = 27
        Me.ApplyButton.Text = "Apply"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'SystemWideHotkeyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 175)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.RecScreenKeyLabel)
        Me.Controls.Add(Me.RecScreenKeyBox)
        Me.Controls.Add(Me.RecScreenCheckBox)
        Me.Controls.Add(Me.RecScreenModifiersBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.RecVoiceKeyLabel)
        Me.Controls.Add(Me.RecVoiceKeyBox)
        Me.Controls.Add(Me.RecVoiceCheckBox)
        Me.Controls.Add(Me.RecVoiceModifiersBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SystemWideHotkeyForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SystemWideHotkeyForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RecVoiceModifiersBox As System.Windows.Forms.ComboBox
    Friend WithEvents RecVoiceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RecVoiceKeyBox As System.Windows.Forms.ComboBox
    Friend WithEvents RecVoiceKeyLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents RecScreenKeyLabel As System.Windows.Forms.Label
    Friend WithEvents RecScreenKeyBox As System.Windows.Forms.ComboBox
    Friend WithEvents RecScreenCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RecScreenModifiersBox As System.Windows.Forms.ComboBox
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
End Class
