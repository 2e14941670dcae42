<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HowToWork
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HowToWork))
        Me.LabelYouTube = New System.Windows.Forms.Label()
        Me.LabelYouTube01 = New System.Windows.Forms.Label()
        Me.LabelYouTubeButton = New System.Windows.Forms.Label()
        Me.LabelYouTube02 = New System.Windows.Forms.Label()
        Me.LabelTV02 = New System.Windows.Forms.Label()
        Me.LabelTVButton = New System.Windows.Forms.Label()
        Me.LabelTV = New System.Windows.Forms.Label()
        Me.LabelTV01 = New System.Windows.Forms.Label()
        Me.LabelCamVideo02 = New System.Windows.Forms.Label()
        Me.LabelCamVideoButton = New System.Windows.Forms.Label()
        Me.LabelCamVideo = New System.Windows.Forms.Label()
        Me.LabelCamVideo01 = New System.Windows.Forms.Label()
        Me.LabelVoice02 = New System.Windows.Forms.Label()
        Me.LabelVoiceButton = New System.Windows.Forms.Label()
        Me.LabelVoice = New System.Windows.Forms.Label()
        Me.LabelVoice01 = New System.Windows.Forms.Label()
        Me.LabelNoSound = New System.Windows.Forms.Label()
        Me.LabelWhyBlackScreen = New System.Windows.Forms.Label()
        Me.WhyBlackScreenLink = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'LabelYouTube
        '
        Me.LabelYouTube.AutoSize = True
        Me.LabelYouTube.BackColor = System.Drawing.Color.Transparent
        Me.LabelYouTube.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelYouTube.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelYouTube.ForeColor = System.Drawing.Color.Red
        Me.LabelYouTube.Location = New System.Drawing.Point(1, 1)
        Me.LabelYouTube.Name = StringResolver.GetString(2131701521)
        Me.LabelYouTube.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelYouTube.Size = New System.Drawing.Size(374, 18)
        Me.LabelYouTube.TabIndex = 38
        Me.LabelYouTube.Text = StringResolver.GetString(2131701506)
        Me.LabelYouTube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelYouTube01
        '
        Me.LabelYouTube01.AutoSize = True
        Me.LabelYouTube01.BackColor = System.Drawing.Color.Transparent
        Me.LabelYouTube01.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelYouTube01.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelYouTube01.ForeColor = System.Drawing.Color.Black
        Me.LabelYouTube01.Location = New System.Drawing.Point(1, 19)
        Me.LabelYouTube01.Name = StringResolver.GetString(2131700928)
        Me.LabelYouTube01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelYouTube01.Size = New System.Drawing.Size(30, 14)
        Me.LabelYouTube01.TabIndex = 37
        Me.LabelYouTube01.Text = StringResolver.GetString(2131700919)
        Me.LabelYouTube01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelYouTubeButton
        '
        Me.LabelYouTubeButton.BackColor = System.Drawing.Color.LimeGreen
        Me.LabelYouTubeButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelYouTubeButton.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelYouTubeButton.ForeColor = System.Drawing.Color.Black
        Me.LabelYouTubeButton.Location = New System.Drawing.Point(40, 19)
        Me.LabelYouTubeButton.Name = StringResolver.GetString(2131700899)
        Me.LabelYouTubeButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelYouTubeButton.Size = New System.Drawing.Size(90, 18)
        Me.LabelYouTubeButton.TabIndex = 50
        Me.LabelYouTubeButton.Text = StringResolver.GetString(2131700874)
        Me.LabelYouTubeButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelYouTube02
        '
        Me.LabelYouTube02.AutoSize = True
        Me.LabelYouTube02.BackColor = System.Drawing.Color.Transparent
        Me.LabelYouTube02.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelYouTube02.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelYouTube02.ForeColor = System.Drawing.Color.Black
        Me.LabelYouTube02.Location = New System.Drawing.Point(140, 19)
        Me.LabelYouTube02.Name = StringResolver.GetString(2131700849)
        Me.LabelYouTube02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelYouTube02.Size = New System.Drawing.Size(104, 14)
        Me.LabelYouTube02.TabIndex = 51
        Me.LabelYouTube02.Text = StringResolver.GetString(2131700836)
        Me.LabelYouTube02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTV02
        '
        Me.LabelTV02.AutoSize = True
        Me.LabelTV02.BackColor = System.Drawing.Color.Transparent
        Me.LabelTV02.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTV02.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTV02.ForeColor = System.Drawing.Color.Black
        Me.LabelTV02.Location = New System.Drawing.Point(370, 58)
        Me.LabelTV02.Name = StringResolver.GetString(2131700812)
        Me.LabelTV02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTV02.Size = New System.Drawing.Size(104, 14)
        Me.LabelTV02.TabIndex = 55
        Me.LabelTV02.Text = StringResolver.GetString(2131700836)
        Me.LabelTV02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTVButton
        '
        Me.LabelTVButton.BackColor = System.Drawing.Color.CornflowerBlue
        Me.LabelTVButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTVButton.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTVButton.ForeColor = System.Drawing.Color.Black
        Me.LabelTVButton.Location = New System.Drawing.Point(260, 58)
        Me.LabelTVButton.Name = StringResolver.GetString(2131700796)
        Me.LabelTVButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTVButton.Size = New System.Drawing.Size(108, 18)
        Me.LabelTVButton.TabIndex = 54
        Me.LabelTVButton.Text = StringResolver.GetString(2131700768)
        Me.LabelTVButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelTV
        '
        Me.LabelTV.AutoSize = True
        Me.LabelTV.BackColor = System.Drawing.Color.Transparent
        Me.LabelTV.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTV.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 11.25!)
        Me.LabelTV.ForeColor = System.Drawing.Color.Red
        Me.LabelTV.Location = New System.Drawing.Point(1, 40)
        Me.LabelTV.Name = StringResolver.GetString(2131700759)
        Me.LabelTV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTV.Size = New System.Drawing.Size(136, 18)
        Me.LabelTV.TabIndex = 53
        Me.LabelTV.Text = StringResolver.GetString(2131700741)
        Me.LabelTV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTV01
        '
        Me.LabelTV01.AutoSize = True
        Me.LabelTV01.BackColor = System.Drawing.Color.Transparent
        Me.LabelTV01.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTV01.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTV01.ForeColor = System.Drawing.Color.Black
        Me.LabelTV01.Location = New System.Drawing.Point(1, 58)
        Me.LabelTV01.Name = StringResolver.GetString(2131701228)
        Me.LabelTV01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTV01.Size = New System.Drawing.Size(259, 14)
        Me.LabelTV01.TabIndex = 52
        Me.LabelTV01.Text = StringResolver.GetString(2131701212)
        Me.LabelTV01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCamVideo02
        '
        Me.LabelCamVideo02.AutoSize = True
        Me.LabelCamVideo02.BackColor = System.Drawing.Color.Transparent
        Me.LabelCamVideo02.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCamVideo02.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCamVideo02.ForeColor = System.Drawing.Color.Black
        Me.LabelCamVideo02.Location = New System.Drawing.Point(316, 136)
        Me.LabelCamVideo02.Name = StringResolver.GetString(2131701157)
        Me.LabelCamVideo02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCamVideo02.Size = New System.Drawing.Size(104, 14)
        Me.LabelCamVideo02.TabIndex = 59
        Me.LabelCamVideo02.Text = StringResolver.GetString(2131700836)
        Me.LabelCamVideo02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCamVideoButton
        '
        Me.LabelCamVideoButton.BackColor = System.Drawing.Color.CornflowerBlue
        Me.LabelCamVideoButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCamVideoButton.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCamVideoButton.ForeColor = System.Drawing.Color.Black
        Me.LabelCamVideoButton.Location = New System.Drawing.Point(202, 136)
        Me.LabelCamVideoButton.Name = StringResolver.GetString(2131701131)
        Me.LabelCamVideoButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCamVideoButton.Size = New System.Drawing.Size(108, 18)
        Me.LabelCamVideoButton.TabIndex = 58
        Me.LabelCamVideoButton.Text = StringResolver.GetString(2131700768)
        Me.LabelCamVideoButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCamVideo
        '
        Me.LabelCamVideo.AutoSize = True
        Me.LabelCamVideo.BackColor = System.Drawing.Color.Transparent
        Me.LabelCamVideo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCamVideo.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 11.25!)
        Me.LabelCamVideo.ForeColor = System.Drawing.Color.Red
        Me.LabelCamVideo.Location = New System.Drawing.Point(1, 116)
        Me.LabelCamVideo.Name = StringResolver.GetString(2131701109)
        Me.LabelCamVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCamVideo.Size = New System.Drawing.Size(186, 18)
        Me.LabelCamVideo.TabIndex = 57
        Me.LabelCamVideo.Text = StringResolver.GetString(2131701081)
        Me.LabelCamVideo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCamVideo01
        '
        Me.LabelCamVideo01.AutoSize = True
        Me.LabelCamVideo01.BackColor = System.Drawing.Color.Transparent
        Me.LabelCamVideo01.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCamVideo01.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCamVideo01.ForeColor = System.Drawing.Color.Black
        Me.LabelCamVideo01.Location = New System.Drawing.Point(1, 136)
        Me.LabelCamVideo01.Name = StringResolver.GetString(2131701049)
        Me.LabelCamVideo01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCamVideo01.Size = New System.Drawing.Size(175, 14)
        Me.LabelCamVideo01.TabIndex = 60
        Me.LabelCamVideo01.Text = StringResolver.GetString(2131701039)
        Me.LabelCamVideo01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelVoice02
        '
        Me.LabelVoice02.AutoSize = True
        Me.LabelVoice02.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoice02.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelVoice02.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoice02.ForeColor = System.Drawing.Color.Black
        Me.LabelVoice02.Location = New System.Drawing.Point(131, 95)
        Me.LabelVoice02.Name = StringResolver.GetString(2131700997)
        Me.LabelVoice02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelVoice02.Size = New System.Drawing.Size(104, 14)
        Me.LabelVoice02.TabIndex = 64
        Me.LabelVoice02.Text = StringResolver.GetString(2131700836)
        '
        'LabelVoiceButton
        '
        Me.LabelVoiceButton.BackColor = System.Drawing.Color.LightGray
        Me.LabelVoiceButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelVoiceButton.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoiceButton.ForeColor = System.Drawing.Color.Black
        Me.LabelVoiceButton.Location = New System.Drawing.Point(35, 95)
        Me.LabelVoiceButton.Name = StringResolver.GetString(2131700470)
        Me.LabelVoiceButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelVoiceButton.Size = New System.Drawing.Size(90, 18)
        Me.LabelVoiceButton.TabIndex = 63
        Me.LabelVoiceButton.Text = StringResolver.GetString(2131700447)
        Me.LabelVoiceButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVoice
        '
        Me.LabelVoice.AutoSize = True
        Me.LabelVoice.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoice.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelVoice.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 11.25!)
        Me.LabelVoice.ForeColor = System.Drawing.Color.Red
        Me.LabelVoice.Location = New System.Drawing.Point(1, 78)
        Me.LabelVoice.Name = StringResolver.GetString(2131700419)
        Me.LabelVoice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelVoice.Size = New System.Drawing.Size(150, 18)
        Me.LabelVoice.TabIndex = 62
        Me.LabelVoice.Text = StringResolver.GetString(2131700402)
        Me.LabelVoice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelVoice01
        '
        Me.LabelVoice01.AutoSize = True
        Me.LabelVoice01.BackColor = System.Drawing.Color.Transparent
        Me.LabelVoice01.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelVoice01.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVoice01.ForeColor = System.Drawing.Color.Black
        Me.LabelVoice01.Location = New System.Drawing.Point(1, 95)
        Me.LabelVoice01.Name = StringResolver.GetString(2131700382)
        Me.LabelVoice01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelVoice01.Size = New System.Drawing.Size(30, 14)
        Me.LabelVoice01.TabIndex = 61
        Me.LabelVoice01.Text = StringResolver.GetString(2131700919)
        Me.LabelVoice01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelNoSound
        '
        Me.LabelNoSound.AutoSize = True
        Me.LabelNoSound.BackColor = System.Drawing.Color.Transparent
        Me.LabelNoSound.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelNoSound.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 11.25!)
        Me.LabelNoSound.ForeColor = System.Drawing.Color.Blue
        Me.LabelNoSound.Location = New System.Drawing.Point(1, 180)
        Me.LabelNoSound.Name = StringResolver.GetString(2131700355)
        Me.LabelNoSound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelNoSound.Size = New System.Drawing.Size(384, 18)
        Me.LabelNoSound.TabIndex = 66
        Me.LabelNoSound.Text = StringResolver.GetString(2131700340)
        Me.LabelNoSound.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelWhyBlackScreen
        '
        Me.LabelWhyBlackScreen.AutoSize = True
        Me.LabelWhyBlackScreen.BackColor = System.Drawing.Color.Transparent
        Me.LabelWhyBlackScreen.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelWhyBlackScreen.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 11.25!)
        Me.LabelWhyBlackScreen.ForeColor = System.Drawing.Color.Blue
        Me.LabelWhyBlackScreen.Location = New System.Drawing.Point(1, 160)
        Me.LabelWhyBlackScreen.Name = StringResolver.GetString(2131700272)
        Me.LabelWhyBlackScreen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelWhyBlackScreen.Size = New System.Drawing.Size(365, 18)
        Me.LabelWhyBlackScreen.TabIndex = 67
        Me.LabelWhyBlackScreen.Text = StringResolver.GetString(2131700250)
        Me.LabelWhyBlackScreen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WhyBlackScreenLink
        '
        Me.WhyBlackScreenLink.AutoSize = True
        Me.WhyBlackScreenLink.Font = New System.Drawing.Font(StringResolver.GetString(2131698643), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WhyBlackScreenLink.Location = New System.Drawing.Point(87, 200)
        Me.WhyBlackScreenLink.Name = StringResolver.GetString(2131700711)
        Me.WhyBlackScreenLink.Size = New System.Drawing.Size(210, 18)
        Me.WhyBlackScreenLink.TabIndex = 68
        Me.WhyBlackScreenLink.TabStop = True
        Me.WhyBlackScreenLink.Text = StringResolver.GetString(2131700677)
        '
        'HowToWork
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(474, 227)
        Me.Controls.Add(Me.WhyBlackScreenLink)
        Me.Controls.Add(Me.LabelWhyBlackScreen)
        Me.Controls.Add(Me.LabelNoSound)
        Me.Controls.Add(Me.LabelVoice02)
        Me.Controls.Add(Me.LabelVoiceButton)
        Me.Controls.Add(Me.LabelVoice)
        Me.Controls.Add(Me.LabelVoice01)
        Me.Controls.Add(Me.LabelCamVideo01)
        Me.Controls.Add(Me.LabelCamVideo02)
        Me.Controls.Add(Me.LabelCamVideoButton)
        Me.Controls.Add(Me.LabelCamVideo)
        Me.Controls.Add(Me.LabelTV02)
        Me.Controls.Add(Me.LabelTVButton)
        Me.Controls.Add(Me.LabelTV)
        Me.Controls.Add(Me.LabelTV01)
        Me.Controls.Add(Me.LabelYouTube02)
        Me.Controls.Add(Me.LabelYouTubeButton)
        Me.Controls.Add(Me.LabelYouTube)
        Me.Controls.Add(Me.LabelYouTube01)
        Me.Icon = CType(resources.GetObject(StringResolver.GetString(2131698834)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(490, 263)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(490, 263)
        Me.Name = StringResolver.GetString(2131700635)
        Me.Text = StringResolver.GetString(2131700619)
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents LabelYouTube As System.Windows.Forms.Label
    Public WithEvents LabelYouTube01 As System.Windows.Forms.Label
    Public WithEvents LabelYouTubeButton As System.Windows.Forms.Label
    Public WithEvents LabelYouTube02 As System.Windows.Forms.Label
    Public WithEvents LabelTV02 As System.Windows.Forms.Label
    Public WithEvents LabelTVButton As System.Windows.Forms.Label
    Public WithEvents LabelTV As System.Windows.Forms.Label
    Public WithEvents LabelTV01 As System.Windows.Forms.Label
    Public WithEvents LabelCamVideo02 As System.Windows.Forms.Label
    Public WithEvents LabelCamVideoButton As System.Windows.Forms.Label
    Public WithEvents LabelCamVideo As System.Windows.Forms.Label
    Public WithEvents LabelCamVideo01 As System.Windows.Forms.Label
    Public WithEvents LabelVoice02 As System.Windows.Forms.Label
    Public WithEvents LabelVoiceButton As System.Windows.Forms.Label
    Public WithEvents LabelVoice As System.Windows.Forms.Label
    Public WithEvents LabelVoice01 As System.Windows.Forms.Label
    Public WithEvents LabelNoSound As System.Windows.Forms.Label
    Public WithEvents LabelWhyBlackScreen As System.Windows.Forms.Label
    Friend WithEvents WhyBlackScreenLink As System.Windows.Forms.LinkLabel
End Class
