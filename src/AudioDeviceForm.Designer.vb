<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AudioDeviceForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AudioDeviceForm))
Me.LabelNotice = New System.Windows.Forms.Label
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.ButtonOK = New System.Windows.Forms.Button
Me.ButtonClose = New System.Windows.Forms.Button
Me.ComboBoxDevice = New System.Windows.Forms.ComboBox
Me.ButtonApply = New System.Windows.Forms.Button
Me.SuspendLayout()
'
'LabelNotice
'
Me.LabelNotice.AutoSize = True
Me.LabelNotice.BackColor = System.Drawing.SystemColors.Control
Me.LabelNotice.Cursor = System.Windows.Forms.Cursors.Default
Me.LabelNotice.ForeColor = System.Drawing.SystemColors.ControlText
Me.LabelNotice.Location = New System.Drawing.Point(85, 46)
Me.LabelNotice.Name = "LabelNotice"
Me.LabelNotice.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.LabelNotice.Size = New System.Drawing.Size(187, 13)
Me.LabelNotice.TabIndex = 11
Me.LabelNotice.Text = "Select the Source device for your encoding"
'
'ButtonOK
'
Me.ButtonOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ButtonOK.Location = New System.Drawing.Point(14, 75)
Me.ButtonOK.Name = "ButtonOK"
Me.ButtonOK.Size = New System.Drawing.Size(100, 30)
Me.ButtonOK.TabIndex = 9
Me.ButtonOK.Text = "Apply && &Close"
Me.ButtonOK.UseVisualStyleBackColor = True
'
'ButtonClose
'
Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ButtonClose.Location = New System.Drawing.Point(149, 75)
Me.ButtonClose.Name = "ButtonClose"
Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
Me.ButtonClose.TabIndex = 10
Me.ButtonClose.Text = "&Close"
Me.ButtonClose.UseVisualStyleBackColor = True
'
'ComboBoxDevice
'
Me.ComboBoxDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.ComboBoxDevice.FormattingEnabled = True
Me.ComboBoxDevice.Location = New System.Drawing.Point(61, 17)
Me.ComboBoxDevice.Name = "ComboBoxDevice"
Me.ComboBoxDevice.Size = New System.Drawing.Size(259, 21)
Me.ComboBoxDevice.TabIndex = 8
'
'ButtonApply
'
Me.ButtonApply.Enabled = False
Me.ButtonApply.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ButtonApply.Location = New System.Drawing.Point(277, 75)
Me.ButtonApply.Name = "ButtonApply"
Me.ButtonApply.Size = New System.Drawing.Size(100, 30)
Me.ButtonApply.TabIndex = 29
Me.ButtonApply.Text = "&Reload"
Me.ButtonApply.UseVisualStyleBackColor = True
'
'AudioDeviceForm
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(389, 117)
Me.Controls.Add(Me.ButtonApply)
Me.Controls.Add(Me.LabelNotice)
Me.Controls.Add(Me.ButtonOK)
Me.Controls.Add(Me.ButtonClose)
Me.Controls.Add(Me.ComboBoxDevice)
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.MaximizeBox = False
Me.MaximumSize = New System.Drawing.Size(1280, 153)
Me.MinimizeBox = False
Me.MinimumSize = New System.Drawing.Size(397, 153)
Me.Name = "AudioDeviceForm"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = "Audio Device,  LivePlayRecorder 3.2"
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Public WithEvents LabelNotice As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ComboBoxDevice As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
End Class
