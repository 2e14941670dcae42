<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditChannelForm
    Inherits System.Windows.Forms.Form

    'Eingabe Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Kann mit dem Windows Form-Designer bearbeitet werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditChannelForm))
        Me.LabelChannelURL = New System.Windows.Forms.Label
        Me.LabelChannelName = New System.Windows.Forms.Label
        Me.TextBoxChannelURL = New System.Windows.Forms.TextBox
        Me.TextBoxChannelName = New System.Windows.Forms.TextBox
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.PanelChannelType = New System.Windows.Forms.Panel
        Me.RadioButtonTV = New System.Windows.Forms.RadioButton
        Me.RadioButtonRadio = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonApply = New System.Windows.Forms.Button
        Me.PanelChannelType.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelChannelURL
        '
        Me.LabelChannelURL.Location = New System.Drawing.Point(5, 59)
        Me.LabelChannelURL.Name = "LabelChannelURL"
        Me.LabelChannelURL.Size = New System.Drawing.Size(90, 13)
        Me.LabelChannelURL.TabIndex = 16
        Me.LabelChannelURL.Text = "Kanal-URL"
        Me.LabelChannelURL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelChannelName
        '
        Me.LabelChannelName.Location = New System.Drawing.Point(5, 14)
        Me.LabelChannelName.Name = "LabelChannelName"
        Me.LabelChannelName.Size = New System.Drawing.Size(90, 13)
        Me.LabelChannelName.TabIndex = 15
        Me.LabelChannelName.Text = "Kanal-Name"
        Me.LabelChannelName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxChannelURL
        '
        Me.TextBoxChannelURL.Location = New System.Drawing.Point(100, 55)
        Me.TextBoxChannelURL.Name = "TextBoxChannelURL"
        Me.TextBoxChannelURL.Size = New System.Drawing.Size(460, 20)
        Me.TextBoxChannelURL.TabIndex = 14
        '
        'TextBoxChannelName
        '
        Me.TextBoxChannelName.Location = New System.Drawing.Point(100, 11)
        Me.TextBoxChannelName.MaxLength = 20
        Me.TextBoxChannelName.Name = "TextBoxChannelName"
        Me.TextBoxChannelName.Size = New System.Drawing.Size(146, 20)
        Me.TextBoxChannelName.TabIndex = 13
        '
        'ButtonClose
        '
        Me.ButtonClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.Location = New System.Drawing.Point(261, 131)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 11
        Me.ButtonClose.Text = "Schließen"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSave.Location = New System.Drawing.Point(75, 131)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(100, 30)
        Me.ButtonSave.TabIndex = 10
        Me.ButtonSave.Text = "OK"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'PanelChannelType
        '
        Me.PanelChannelType.Controls.Add(Me.RadioButtonTV)
        Me.PanelChannelType.Controls.Add(Me.RadioButtonRadio)
        Me.PanelChannelType.Location = New System.Drawing.Point(29, 81)
        Me.PanelChannelType.Name = "PanelChannelType"
        Me.PanelChannelType.Size = New System.Drawing.Size(498, 35)
        Me.PanelChannelType.TabIndex = 20
        '
        'RadioButtonTV
        '
        Me.RadioButtonTV.AutoSize = True
        Me.RadioButtonTV.Location = New System.Drawing.Point(295, 9)
        Me.RadioButtonTV.Name = "RadioButtonTV"
        Me.RadioButtonTV.Size = New System.Drawing.Size(81, 17)
        Me.RadioButtonTV.TabIndex = 20
        Me.RadioButtonTV.TabStop = True
        Me.RadioButtonTV.Text = "TV-Kanal"
        Me.RadioButtonTV.UseVisualStyleBackColor = True
        '
        'RadioButtonRadio
        '
        Me.RadioButtonRadio.AutoSize = True
        Me.RadioButtonRadio.Location = New System.Drawing.Point(124, 9)
        Me.RadioButtonRadio.Name = "RadioButtonRadio"
        Me.RadioButtonRadio.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonRadio.TabIndex = 19
        Me.RadioButtonRadio.TabStop = True
        Me.RadioButtonRadio.Text = "Radio"
        Me.RadioButtonRadio.UseVisualStyleBackColor = True
        '
        'ButtonApply
        '
        Me.ButtonApply.Enabled = False
        Me.ButtonApply.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonApply.Location = New System.Drawing.Point(427, 131)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(100, 30)
        Me.ButtonApply.TabIndex = 31
        Me.ButtonApply.Text = "Übernehmen"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'EditChannelForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 172)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.PanelChannelType)
        Me.Controls.Add(Me.LabelChannelURL)
        Me.Controls.Add(Me.LabelChannelName)
        Me.Controls.Add(Me.TextBoxChannelURL)
        Me.Controls.Add(Me.TextBoxChannelName)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1280, 208)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(582, 208)
        Me.Name = "EditChannelForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kanal bearbeiten"
        Me.PanelChannelType.ResumeLayout(False)
        Me.PanelChannelType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelChannelURL As System.Windows.Forms.Label
    Friend WithEvents LabelChannelName As System.Windows.Forms.Label
    Friend WithEvents TextBoxChannelURL As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxChannelName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents PanelChannelType As System.Windows.Forms.Panel
    Friend WithEvents RadioButtonTV As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
End Class
