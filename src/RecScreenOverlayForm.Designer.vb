<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecScreenOverlayForm
    Inherits System.Windows.Forms.Form

    'Form がコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RecScreenOverlayForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonStart = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.LabelTop = New System.Windows.Forms.Label
        Me.LabelHeight = New System.Windows.Forms.Label
        Me.LabelLeft = New System.Windows.Forms.Label
        Me.LabelWidth = New System.Windows.Forms.Label
        Me.LabelLeftNumber = New System.Windows.Forms.Label
        Me.LabelWidthNumber = New System.Windows.Forms.Label
        Me.LabelHeightNumber = New System.Windows.Forms.Label
        Me.LabelTopNumber = New System.Windows.Forms.Label
        Me.PositionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonRight = New System.Windows.Forms.Button
        Me.ButtonLeft = New System.Windows.Forms.Button
        Me.ButtonUp = New System.Windows.Forms.Button
        Me.ButtonDown = New System.Windows.Forms.Button
        Me.ButtonRecFullScreen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButtonStart
        '
        Me.ButtonStart.Font = New System.Drawing.Font("Wingdings", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStart.ForeColor = System.Drawing.Color.Red
        Me.ButtonStart.Location = New System.Drawing.Point(3, 294)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(80, 26)
        Me.ButtonStart.TabIndex = 0
        Me.ButtonStart.Text = "è"
        Me.ToolTip1.SetToolTip(Me.ButtonStart, "この四角の範囲で録画開始します")
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Font = New System.Drawing.Font("Wingdings", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.ForeColor = System.Drawing.Color.Red
        Me.ButtonCancel.Location = New System.Drawing.Point(91, 294)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 26)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Ñ"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelTop
        '
        Me.LabelTop.ForeColor = System.Drawing.Color.White
        Me.LabelTop.Location = New System.Drawing.Point(1, 235)
        Me.LabelTop.Name = "LabelTop"
        Me.LabelTop.Size = New System.Drawing.Size(22, 13)
        Me.LabelTop.TabIndex = 3
        Me.LabelTop.Text = "上"
        Me.LabelTop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelHeight
        '
        Me.LabelHeight.ForeColor = System.Drawing.Color.White
        Me.LabelHeight.Location = New System.Drawing.Point(60, 235)
        Me.LabelHeight.Name = "LabelHeight"
        Me.LabelHeight.Size = New System.Drawing.Size(22, 13)
        Me.LabelHeight.TabIndex = 5
        Me.LabelHeight.Text = "高"
        Me.LabelHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLeft
        '
        Me.LabelLeft.ForeColor = System.Drawing.Color.White
        Me.LabelLeft.Location = New System.Drawing.Point(1, 261)
        Me.LabelLeft.Name = "LabelLeft"
        Me.LabelLeft.Size = New System.Drawing.Size(22, 13)
        Me.LabelLeft.TabIndex = 9
        Me.LabelLeft.Text = "左"
        Me.LabelLeft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelWidth
        '
        Me.LabelWidth.ForeColor = System.Drawing.Color.White
        Me.LabelWidth.Location = New System.Drawing.Point(60, 261)
        Me.LabelWidth.Name = "LabelWidth"
        Me.LabelWidth.Size = New System.Drawing.Size(22, 13)
        Me.LabelWidth.TabIndex = 7
        Me.LabelWidth.Text = "幅"
        Me.LabelWidth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelLeftNumber
        '
        Me.LabelLeftNumber.AutoSize = True
        Me.LabelLeftNumber.ForeColor = System.Drawing.Color.White
        Me.LabelLeftNumber.Location = New System.Drawing.Point(29, 261)
        Me.LabelLeftNumber.Name = "LabelLeftNumber"
        Me.LabelLeftNumber.Size = New System.Drawing.Size(25, 13)
        Me.LabelLeftNumber.TabIndex = 13
        Me.LabelLeftNumber.Text = "000"
        '
        'LabelWidthNumber
        '
        Me.LabelWidthNumber.AutoSize = True
        Me.LabelWidthNumber.ForeColor = System.Drawing.Color.White
        Me.LabelWidthNumber.Location = New System.Drawing.Point(88, 261)
        Me.LabelWidthNumber.Name = "LabelWidthNumber"
        Me.LabelWidthNumber.Size = New System.Drawing.Size(35, 13)
        Me.LabelWidthNumber.TabIndex = 12
        Me.LabelWidthNumber.Text = "00000"
        '
        'LabelHeightNumber
        '
        Me.LabelHeightNumber.AutoSize = True
        Me.LabelHeightNumber.ForeColor = System.Drawing.Color.White
        Me.LabelHeightNumber.Location = New System.Drawing.Point(88, 235)
        Me.LabelHeightNumber.Name = "LabelHeightNumber"
        Me.LabelHeightNumber.Size = New System.Drawing.Size(38, 13)
        Me.LabelHeightNumber.TabIndex = 11
        Me.LabelHeightNumber.Text = "00000"
        '
        'LabelTopNumber
        '
        Me.LabelTopNumber.AutoSize = True
        Me.LabelTopNumber.ForeColor = System.Drawing.Color.White
        Me.LabelTopNumber.Location = New System.Drawing.Point(29, 235)
        Me.LabelTopNumber.Name = "LabelTopNumber"
        Me.LabelTopNumber.Size = New System.Drawing.Size(26, 13)
        Me.LabelTopNumber.TabIndex = 10
        Me.LabelTopNumber.Text = "000"
        '
        'PositionTimer
        '
        Me.PositionTimer.Enabled = True
        Me.PositionTimer.Interval = 500
        '
        'ButtonRight
        '
        Me.ButtonRight.Location = New System.Drawing.Point(281, 12)
        Me.ButtonRight.Name = "ButtonRight"
        Me.ButtonRight.Size = New System.Drawing.Size(49, 25)
        Me.ButtonRight.TabIndex = 17
        Me.ButtonRight.TabStop = False
        Me.ButtonRight.Text = "→"
        Me.ButtonRight.UseVisualStyleBackColor = True
        '
        'ButtonLeft
        '
        Me.ButtonLeft.Location = New System.Drawing.Point(190, 12)
        Me.ButtonLeft.Name = "ButtonLeft"
        Me.ButtonLeft.Size = New System.Drawing.Size(49, 25)
        Me.ButtonLeft.TabIndex = 18
        Me.ButtonLeft.TabStop = False
        Me.ButtonLeft.Text = "←"
        Me.ButtonLeft.UseVisualStyleBackColor = True
        '
        'ButtonUp
        '
        Me.ButtonUp.Location = New System.Drawing.Point(8, 12)
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.Size = New System.Drawing.Size(49, 25)
        Me.ButtonUp.TabIndex = 19
        Me.ButtonUp.TabStop = False
        Me.ButtonUp.Text = "↑"
        Me.ButtonUp.UseVisualStyleBackColor = True
        '
        'ButtonDown
        '
        Me.ButtonDown.Location = New System.Drawing.Point(99, 12)
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.Size = New System.Drawing.Size(49, 25)
        Me.ButtonDown.TabIndex = 20
        Me.ButtonDown.TabStop = False
        Me.ButtonDown.Text = "↓"
        Me.ButtonDown.UseVisualStyleBackColor = True
        '
        'ButtonRecFullScreen
        '
        Me.ButtonRecFullScreen.Font = New System.Drawing.Font("Wingdings", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecFullScreen.ForeColor = System.Drawing.Color.Red
        Me.ButtonRecFullScreen.Location = New System.Drawing.Point(177, 294)
        Me.ButtonRecFullScreen.Name = "ButtonRecFullScreen"
        Me.ButtonRecFullScreen.Size = New System.Drawing.Size(100, 26)
        Me.ButtonRecFullScreen.TabIndex = 21
        Me.ButtonRecFullScreen.Text = "éS
画
Ábacà"
        Me.ButtonRecFullScreen.UseVisualStyleBackColor = True
        '
        'RecScreenOverlayForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(457, 332)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonRecFullScreen)
        Me.Controls.Add(Me.ButtonDown)
        Me.Controls.Add(Me.ButtonUp)
        Me.Controls.Add(Me.ButtonLeft)
        Me.Controls.Add(Me.ButtonRight)
        Me.Controls.Add(Me.LabelLeftNumber)
        Me.Controls.Add(Me.LabelWidthNumber)
        Me.Controls.Add(Me.LabelHeightNumber)
        Me.Controls.Add(Me.LabelTopNumber)
        Me.Controls.Add(Me.LabelLeft)
        Me.Controls.Add(Me.LabelWidth)
        Me.Controls.Add(Me.LabelHeight)
        Me.Controls.Add(Me.LabelTop)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonStart)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RecScreenOverlayForm"
        Me.Opacity = 0.5
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelTop As System.Windows.Forms.Label
    Friend WithEvents LabelHeight As System.Windows.Forms.Label
    Friend WithEvents LabelLeft As System.Windows.Forms.Label
    Friend WithEvents LabelWidth As System.Windows.Forms.Label
    Friend WithEvents LabelLeftNumber As System.Windows.Forms.Label
    Friend WithEvents LabelWidthNumber As System.Windows.Forms.Label
    Friend WithEvents LabelHeightNumber As System.Windows.Forms.Label
    Friend WithEvents LabelTopNumber As System.Windows.Forms.Label
    Friend WithEvents PositionTimer As System.Windows.Forms.Timer
    Friend WithEvents ButtonRight As System.Windows.Forms.Button
    Friend WithEvents ButtonLeft As System.Windows.Forms.Button
    Friend WithEvents ButtonUp As System.Windows.Forms.Button
    Friend WithEvents ButtonDown As System.Windows.Forms.Button
    Friend WithEvents ButtonRecFullScreen As System.Windows.Forms.Button
End Class
