<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.LabelAppSite = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelAppEmail = New System.Windows.Forms.Label
        Me.LabelOS = New System.Windows.Forms.Label
        Me.TextBoxAppSite = New System.Windows.Forms.TextBox
        Me.TextBoxAppEmail = New System.Windows.Forms.TextBox
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.LabelOSName = New System.Windows.Forms.Label
        Me.LabelAppCompany = New System.Windows.Forms.Label
        Me.LabelAuthor = New System.Windows.Forms.Label
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.LabelAppName = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelAppSite
        '
        Me.LabelAppSite.BackColor = System.Drawing.Color.Transparent
        Me.LabelAppSite.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAppSite.Font = New System.Drawing.Font("MS Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAppSite.ForeColor = System.Drawing.Color.Black
        Me.LabelAppSite.Location = New System.Drawing.Point(6, 151)
        Me.LabelAppSite.Name = "LabelAppSite"
        Me.LabelAppSite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAppSite.Size = New System.Drawing.Size(103, 20)
        Me.LabelAppSite.TabIndex = 58
        Me.LabelAppSite.Text = "Débat recorder:"
        Me.LabelAppSite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelAppEmail
        '
        Me.LabelAppEmail.BackColor = System.Drawing.Color.Transparent
        Me.LabelAppEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAppEmail.Font = New System.Drawing.Font("MS Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAppEmail.ForeColor = System.Drawing.Color.Black
        Me.LabelAppEmail.Location = New System.Drawing.Point(10, 124)
        Me.LabelAppEmail.Name = "LabelAppEmail"
        Me.LabelAppEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAppEmail.Size = New System.Drawing.Size(99, 20)
        Me.LabelAppEmail.TabIndex = 57
        Me.LabelAppEmail.Text = "E-mail support:"
        Me.LabelAppEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelOS
        '
        Me.LabelOS.AutoSize = True
        Me.LabelOS.BackColor = System.Drawing.Color.Transparent
        Me.LabelOS.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelOS.Font = New System.Drawing.Font("MS Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOS.ForeColor = System.Drawing.Color.Black
        Me.LabelOS.Location = New System.Drawing.Point(109, 62)
        Me.LabelOS.Name = "LabelOS"
        Me.LabelOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelOS.Size = New System.Drawing.Size(318, 19)
        Me.LabelOS.TabIndex = 56
        Me.LabelOS.Text = "OSName"
        Me.LabelOS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxAppSite
        '
        Me.TextBoxAppSite.BackColor = System.Drawing.Color.White
        Me.TextBoxAppSite.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxAppSite.Font = New System.Drawing.Font("MS Sans Serif", 12.0!)
        Me.TextBoxAppSite.ForeColor = System.Drawing.Color.Blue
        Me.TextBoxAppSite.Location = New System.Drawing.Point(123, 143)
        Me.TextBoxAppSite.Name = "TextBoxAppSite"
        Me.TextBoxAppSite.ReadOnly = True
        Me.TextBoxAppSite.Size = New System.Drawing.Size(269, 20)
        Me.TextBoxAppSite.TabIndex = 50
        Me.TextBoxAppSite.Text = "http://recorder.example"
        Me.TextBoxAppSite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxAppEmail
        '
        Me.TextBoxAppEmail.BackColor = System.Drawing.Color.White
        Me.TextBoxAppEmail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxAppEmail.Font = New System.Drawing.Font("MS Sans Serif", 12.0!)
        Me.TextBoxAppEmail.ForeColor = System.Drawing.Color.Blue
        Me.TextBoxAppEmail.Location = New System.Drawing.Point(123, 117)
        Me.TextBoxAppEmail.Name = "TextBoxAppEmail"
        Me.TextBoxAppEmail.ReadOnly = True
        Me.TextBoxAppEmail.Size = New System.Drawing.Size(230, 20)
        Me.TextBoxAppEmail.TabIndex = 49
        Me.TextBoxAppEmail.Text = "support@recorder.example"
        Me.TextBoxAppEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Transparent
        Me.ButtonClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonClose.Font = New System.Drawing.Font("MS Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonClose.Location = New System.Drawing.Point(327, 230)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonClose.Size = New System.Drawing.Size(100, 30)
        Me.ButtonClose.TabIndex = 48
        Me.ButtonClose.Text = "OK"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'LabelOSName
        '
        Me.LabelOSName.BackColor = System.Drawing.Color.Transparent
        Me.LabelOSName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelOSName.Font = New System.Drawing.Font("MS Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOSName.ForeColor = System.Drawing.Color.Black
        Me.LabelOSName.Location = New System.Drawing.Point(113, 86)
        Me.LabelOSName.Name = "LabelOSName"
        Me.LabelOSName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelOSName.Size = New System.Drawing.Size(247, 20)
        Me.LabelOSName.TabIndex = 55
        Me.LabelOSName.Text = "OSName"
        Me.LabelOSName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelAppCompany
        '
        Me.LabelAppCompany.BackColor = System.Drawing.Color.Transparent
        Me.LabelAppCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAppCompany.Font = New System.Drawing.Font("MS Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAppCompany.ForeColor = System.Drawing.Color.Black
        Me.LabelAppCompany.Location = New System.Drawing.Point(73, 171)
        Me.LabelAppCompany.Name = "LabelAppCompany"
        Me.LabelAppCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAppCompany.Size = New System.Drawing.Size(330, 20)
        Me.LabelAppCompany.TabIndex = 54
        Me.LabelAppCompany.Text = "Company name"
        Me.LabelAppCompany.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelAuthor
        '
        Me.LabelAuthor.BackColor = System.Drawing.Color.Transparent
        Me.LabelAuthor.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAuthor.Font = New System.Drawing.Font("MS Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAuthor.ForeColor = System.Drawing.Color.Black
        Me.LabelAuthor.Location = New System.Drawing.Point(71, 200)
        Me.LabelAuthor.Name = "LabelAuthor"
        Me.LabelAuthor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAuthor.Size = New System.Drawing.Size(321, 20)
        Me.LabelAuthor.TabIndex = 53
        Me.LabelAuthor.Text = "OSName"
        Me.LabelAuthor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelVersion.Font = New System.Drawing.Font("MS Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.ForeColor = System.Drawing.Color.Black
        Me.LabelVersion.Location = New System.Drawing.Point(174, 38)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelVersion.Size = New System.Drawing.Size(150, 19)
        Me.LabelVersion.TabIndex = 52
        Me.LabelVersion.Text = "Version"
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelAppName
        '
        Me.LabelAppName.BackColor = System.Drawing.Color.Transparent
        Me.LabelAppName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAppName.Font = New System.Drawing.Font("MS Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAppName.ForeColor = System.Drawing.Color.Black
        Me.LabelAppName.Location = New System.Drawing.Point(96, 9)
        Me.LabelAppName.Name = "LabelAppName"
        Me.LabelAppName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAppName.Size = New System.Drawing.Size(265, 23)
        Me.LabelAppName.TabIndex = 51
        Me.LabelAppName.Text = "Product Name"
        Me.LabelAppName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 270)
        Me.Controls.Add(Me.LabelAppSite)
        Me.Controls.Add(Me.LabelAppEmail)
        Me.Controls.Add(Me.LabelOS)
        Me.Controls.Add(Me.TextBoxAppSite)
        Me.Controls.Add(Me.TextBoxAppEmail)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.LabelOSName)
        Me.Controls.Add(Me.LabelAppCompany)
        Me.Controls.Add(Me.LabelAuthor)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelAppName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(472, 308)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(472, 308)
        Me.Name = "AboutForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents LabelAppSite As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents LabelAppEmail As System.Windows.Forms.Label
    Public WithEvents LabelOS As System.Windows.Forms.Label
    Friend WithEvents TextBoxAppSite As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAppEmail As System.Windows.Forms.TextBox
    Public WithEvents ButtonClose As System.Windows.Forms.Button
    Public WithEvents LabelOSName As System.Windows.Forms.Label
    Public WithEvents LabelAppCompany As System.Windows.Forms.Label
    Public WithEvents LabelAuthor As System.Windows.Forms.Label
    Public WithEvents LabelVersion As System.Windows.Forms.Label
    Public WithEvents LabelAppName As System.Windows.Forms.Label
End Class
