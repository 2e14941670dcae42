<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpenURLForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpenURLForm))
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonBrowse = New System.Windows.Forms.Button
        Me.LabelPleaseText = New System.Windows.Forms.Label
        Me.LabelOpenText = New System.Windows.Forms.Label
        Me.UrlComboBox = New System.Windows.Forms.ComboBox
        Me.HelpTooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(74, 59)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 30)
        Me.ButtonOK.TabIndex = 5
        Me.ButtonOK.Text = "确定(&O)"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(216, 59)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(100, 30)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "取消(&C)"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowse.Location = New System.Drawing.Point(351, 59)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(100, 30)
        Me.ButtonBrowse.TabIndex = 7
        Me.ButtonBrowse.Text = "浏览(&B)"
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'LabelPleaseText
        '
        Me.LabelPleaseText.Location = New System.Drawing.Point(21, 9)
        Me.LabelPleaseText.Name = "LabelPleaseText"
        Me.LabelPleaseText.Size = New System.Drawing.Size(523, 20)
        Me.LabelPleaseText.TabIndex = 3
        Me.LabelPleaseText.Text = "请输入当前视频媒体的地址或者打开文件:"
        '
        'LabelOpenText
        '
        Me.LabelOpenText.Location = New System.Drawing.Point(16, 35)
        Me.LabelOpenText.Name = "LabelOpenText"
        Me.LabelOpenText.Size = New System.Drawing.Size(40, 20)
        Me.LabelOpenText.TabIndex = 4
        Me.LabelOpenText.Text = "打开:"
        '
        'UrlComboBox
        '
        Me.UrlComboBox.FormattingEnabled = True
        Me.UrlComboBox.Location = New System.Drawing.Point(53, 33)
        Me.UrlComboBox.Name = "UrlComboBox"
        Me.UrlComboBox.Size = New System.Drawing.Size(464, 21)
        Me.UrlComboBox.TabIndex = 0
        '
        'OpenURLForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 98)
        Me.Controls.Add(Me.UrlComboBox)
        Me.Controls.Add(Me.LabelOpenText)
        Me.Controls.Add(Me.LabelPleaseText)
        Me.Controls.Add(Me.ButtonBrowse)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1280, 134)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(567, 134)
        Me.Name = "OpenURLForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "播放媒体"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents LabelPleaseText As System.Windows.Forms.Label
    Friend WithEvents LabelOpenText As System.Windows.Forms.Label
    Friend WithEvents UrlComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HelpTooltips As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
