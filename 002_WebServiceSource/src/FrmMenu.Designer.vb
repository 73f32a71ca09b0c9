<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenu
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdPOPINFO As System.Windows.Forms.Button
    Public WithEvents cmdAPOPINFO As System.Windows.Forms.Button
    Public WithEvents cmdPOPHOUSE As System.Windows.Forms.Button
    Public WithEvents HOUSE As System.Windows.Forms.Button
    Public WithEvents CmdExit As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdPOPINFO = New System.Windows.Forms.Button()
        Me.cmdAPOPINFO = New System.Windows.Forms.Button()
        Me.cmdPOPHOUSE = New System.Windows.Forms.Button()
        Me.HOUSE = New System.Windows.Forms.Button()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CmdPOPINFO
        '
        Me.CmdPOPINFO.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPOPINFO.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPOPINFO.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CmdPOPINFO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPOPINFO.Location = New System.Drawing.Point(12, 28)
        Me.CmdPOPINFO.Name = "CmdPOPINFO"
        Me.CmdPOPINFO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPOPINFO.Size = New System.Drawing.Size(209, 73)
        Me.CmdPOPINFO.TabIndex = 0
        Me.CmdPOPINFO.Text = "¤é¹ËÒÃÒÂ¡ÒÃºØ¤¤Å´éÇÂàÅ¢»ÃÐ¨ÓµÑÇ»ÃÐªÒª¹"
        Me.CmdPOPINFO.UseVisualStyleBackColor = False
        '
        'cmdAPOPINFO
        '
        Me.cmdAPOPINFO.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAPOPINFO.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAPOPINFO.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmdAPOPINFO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAPOPINFO.Location = New System.Drawing.Point(268, 28)
        Me.cmdAPOPINFO.Name = "cmdAPOPINFO"
        Me.cmdAPOPINFO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAPOPINFO.Size = New System.Drawing.Size(209, 73)
        Me.cmdAPOPINFO.TabIndex = 0
        Me.cmdAPOPINFO.Text = "¤é¹ËÒÃÒÂ¡ÒÃºØ¤¤ÅµèÒ§´éÒÇ´éÇÂàÅ¢»ÃÐ¨ÓµÑÇ»ÃÐªÒª¹ "
        Me.cmdAPOPINFO.UseVisualStyleBackColor = False
        '
        'cmdPOPHOUSE
        '
        Me.cmdPOPHOUSE.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPOPHOUSE.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPOPHOUSE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmdPOPHOUSE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPOPHOUSE.Location = New System.Drawing.Point(12, 143)
        Me.cmdPOPHOUSE.Name = "cmdPOPHOUSE"
        Me.cmdPOPHOUSE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPOPHOUSE.Size = New System.Drawing.Size(209, 73)
        Me.cmdPOPHOUSE.TabIndex = 0
        Me.cmdPOPHOUSE.Text = "¤é¹ËÒÃÒÂ¡ÒÃºØ¤¤Å·ÕèÍÒÈÑÂÀÒÂã¹ºéÒ¹´éÇÂàÅ¢ÃËÑÊ»ÃÐ¨ÓºéÒ¹"
        Me.cmdPOPHOUSE.UseVisualStyleBackColor = False
        '
        'HOUSE
        '
        Me.HOUSE.BackColor = System.Drawing.SystemColors.Control
        Me.HOUSE.Cursor = System.Windows.Forms.Cursors.Default
        Me.HOUSE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.HOUSE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HOUSE.Location = New System.Drawing.Point(268, 143)
        Me.HOUSE.Name = "HOUSE"
        Me.HOUSE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HOUSE.Size = New System.Drawing.Size(209, 73)
        Me.HOUSE.TabIndex = 0
        Me.HOUSE.Text = "¤é¹ËÒÃÒÂ¡ÒÃºéÒ¹´éÇÂàÅ¢ÃËÑÊ»ÃÐ¨ÓºéÒ¹"
        Me.HOUSE.UseVisualStyleBackColor = False
        '
        'CmdExit
        '
        Me.CmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdExit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdExit.Location = New System.Drawing.Point(268, 234)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdExit.Size = New System.Drawing.Size(209, 52)
        Me.CmdExit.TabIndex = 0
        Me.CmdExit.Text = "ÍÍ¡¨Ò¡ÃÐºº"
        Me.CmdExit.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(2, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(484, 105)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "¡ÒÃ¤é¹ËÒ´éÇÂàÅ¢»ÃÐ¨ÓµÑÇ»ÃÐªÒª¹"
        '
        'GroupBox2
        '
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(2, 117)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(484, 109)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "¡ÒÃ¤é¹ËÒ´éÇÂàÅ¢ÃËÑÊ»ÃÐ¨ÓºéÒ¹"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(12, 234)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(209, 52)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "¡ÅÑºà¢éÒÃÐºº Smart Card"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'FrmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(498, 294)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.HOUSE)
        Me.Controls.Add(Me.cmdPOPHOUSE)
        Me.Controls.Add(Me.cmdAPOPINFO)
        Me.Controls.Add(Me.CmdPOPINFO)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMenu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu"
        Me.ResumeLayout(False)

	End Sub
#End Region
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Button1 As System.Windows.Forms.Button
End Class
