<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmforweb
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.cmdListReader = New System.Windows.Forms.Button
		Me.cmdOpenReader = New System.Windows.Forms.Button
		Me.cmdCloseReader = New System.Windows.Forms.Button
		Me.txtReaderName = New System.Windows.Forms.TextBox
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdGetATR = New System.Windows.Forms.Button
		Me.cmdGetCID = New System.Windows.Forms.Button
		Me.cmdGetAuthorize = New System.Windows.Forms.Button
		Me.framePIN2 = New System.Windows.Forms.GroupBox
		Me.cmdVerifyPIN = New System.Windows.Forms.Button
		Me.cmdIntAuth = New System.Windows.Forms.Button
		Me.cmdGetMatchStatus = New System.Windows.Forms.Button
		Me.framePIN2.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdListReader.BackColor = System.Drawing.SystemColors.Control
		Me.cmdListReader.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdListReader.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdListReader.Location = New System.Drawing.Point(12, 16)
		Me.cmdListReader.Name = "cmdListReader"
		Me.cmdListReader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdListReader.Size = New System.Drawing.Size(165, 24)
		Me.cmdListReader.TabIndex = 15
		Me.cmdListReader.Text = "[1] List reader"
		Me.cmdListReader.UseVisualStyleBackColor = False
		Me.cmdOpenReader.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOpenReader.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOpenReader.Enabled = False
		Me.cmdOpenReader.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOpenReader.Location = New System.Drawing.Point(188, 16)
		Me.cmdOpenReader.Name = "cmdOpenReader"
		Me.cmdOpenReader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOpenReader.Size = New System.Drawing.Size(169, 24)
		Me.cmdOpenReader.TabIndex = 14
		Me.cmdOpenReader.Text = "[2] Open reader"
		Me.cmdOpenReader.UseVisualStyleBackColor = False
		Me.cmdCloseReader.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCloseReader.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCloseReader.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCloseReader.Location = New System.Drawing.Point(12, 470)
		Me.cmdCloseReader.Name = "cmdCloseReader"
		Me.cmdCloseReader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCloseReader.Size = New System.Drawing.Size(360, 33)
		Me.cmdCloseReader.TabIndex = 12
		Me.cmdCloseReader.Text = "[8] Close reader"
		Me.cmdCloseReader.UseVisualStyleBackColor = False
		Me.txtReaderName.AcceptsReturn = True
		Me.txtReaderName.BackColor = System.Drawing.SystemColors.Window
		Me.txtReaderName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReaderName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReaderName.Location = New System.Drawing.Point(12, 46)
		Me.txtReaderName.MaxLength = 0
		Me.txtReaderName.Name = "txtReaderName"
		Me.txtReaderName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReaderName.Size = New System.Drawing.Size(345, 20)
		Me.txtReaderName.TabIndex = 13
		Me.cmdGetATR.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGetATR.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGetATR.Enabled = False
		Me.cmdGetATR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGetATR.Location = New System.Drawing.Point(12, 72)
		Me.cmdGetATR.Name = "cmdGetATR"
		Me.cmdGetATR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGetATR.Size = New System.Drawing.Size(103, 25)
		Me.cmdGetATR.TabIndex = 18
		Me.cmdGetATR.Text = "[3]  Get PID"
		Me.cmdGetATR.UseVisualStyleBackColor = False
		Me.cmdGetCID.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGetCID.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGetCID.Enabled = False
		Me.cmdGetCID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGetCID.Location = New System.Drawing.Point(116, 72)
		Me.cmdGetCID.Name = "cmdGetCID"
		Me.cmdGetCID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGetCID.Size = New System.Drawing.Size(105, 25)
		Me.cmdGetCID.TabIndex = 17
		Me.cmdGetCID.Text = "[4] Get CID"
		Me.cmdGetCID.UseVisualStyleBackColor = False
		Me.cmdGetAuthorize.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGetAuthorize.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGetAuthorize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGetAuthorize.Location = New System.Drawing.Point(11, 103)
		Me.cmdGetAuthorize.Name = "cmdGetAuthorize"
		Me.cmdGetAuthorize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGetAuthorize.Size = New System.Drawing.Size(361, 25)
		Me.cmdGetAuthorize.TabIndex = 25
		Me.cmdGetAuthorize.Text = "[6.1] Get authorize"
		Me.cmdGetAuthorize.UseVisualStyleBackColor = False
		Me.framePIN2.BackColor = System.Drawing.SystemColors.Control
		Me.framePIN2.Controls.Add(Me.cmdVerifyPIN)
		Me.framePIN2.Enabled = False
		Me.framePIN2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
		Me.framePIN2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.framePIN2.Location = New System.Drawing.Point(251, 127)
		Me.framePIN2.Name = "framePIN2"
		Me.framePIN2.Padding = New System.Windows.Forms.Padding(0)
		Me.framePIN2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.framePIN2.Size = New System.Drawing.Size(121, 161)
		Me.framePIN2.TabIndex = 24
		Me.framePIN2.TabStop = False
		Me.framePIN2.Text = "Authorize= PIN"
		Me.cmdVerifyPIN.BackColor = System.Drawing.SystemColors.Control
		Me.cmdVerifyPIN.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdVerifyPIN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdVerifyPIN.Location = New System.Drawing.Point(16, 64)
		Me.cmdVerifyPIN.Name = "cmdVerifyPIN"
		Me.cmdVerifyPIN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdVerifyPIN.Size = New System.Drawing.Size(99, 49)
		Me.cmdVerifyPIN.TabIndex = 15
		Me.cmdVerifyPIN.Text = "[6.2] Verify PIN 2"
		Me.cmdVerifyPIN.UseVisualStyleBackColor = False
		Me.cmdIntAuth.BackColor = System.Drawing.SystemColors.Control
		Me.cmdIntAuth.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdIntAuth.Enabled = False
		Me.cmdIntAuth.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
		Me.cmdIntAuth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdIntAuth.Location = New System.Drawing.Point(17, 358)
		Me.cmdIntAuth.Name = "cmdIntAuth"
		Me.cmdIntAuth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdIntAuth.Size = New System.Drawing.Size(355, 34)
		Me.cmdIntAuth.TabIndex = 26
		Me.cmdIntAuth.Text = "[7] Web Service Authen "
		Me.cmdIntAuth.UseVisualStyleBackColor = False
		Me.cmdGetMatchStatus.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGetMatchStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGetMatchStatus.Enabled = False
		Me.cmdGetMatchStatus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGetMatchStatus.Location = New System.Drawing.Point(16, 294)
		Me.cmdGetMatchStatus.Name = "cmdGetMatchStatus"
		Me.cmdGetMatchStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGetMatchStatus.Size = New System.Drawing.Size(356, 49)
		Me.cmdGetMatchStatus.TabIndex = 27
		Me.cmdGetMatchStatus.Text = "[6.3] Get Match Status (3des encrypt)"
		Me.cmdGetMatchStatus.UseVisualStyleBackColor = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(706, 515)
		Me.Controls.Add(Me.cmdIntAuth)
		Me.Controls.Add(Me.cmdGetMatchStatus)
		Me.Controls.Add(Me.cmdGetAuthorize)
		Me.Controls.Add(Me.framePIN2)
		Me.Controls.Add(Me.cmdGetATR)
		Me.Controls.Add(Me.cmdGetCID)
		Me.Controls.Add(Me.cmdListReader)
		Me.Controls.Add(Me.cmdOpenReader)
		Me.Controls.Add(Me.cmdCloseReader)
		Me.Controls.Add(Me.txtReaderName)
		Me.Name = "Frmforweb"
		Me.Text = "Frmforweb"
		Me.framePIN2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

    End Sub
    Public WithEvents cmdListReader As System.Windows.Forms.Button
    Public WithEvents cmdOpenReader As System.Windows.Forms.Button
    Public WithEvents cmdCloseReader As System.Windows.Forms.Button
    Public WithEvents txtReaderName As System.Windows.Forms.TextBox
    Public WithEvents cmdGetATR As System.Windows.Forms.Button
    Public WithEvents cmdGetCID As System.Windows.Forms.Button
    Public WithEvents cmdGetAuthorize As System.Windows.Forms.Button
    Public WithEvents framePIN2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdVerifyPIN As System.Windows.Forms.Button
    Public WithEvents cmdIntAuth As System.Windows.Forms.Button
    Public WithEvents cmdGetMatchStatus As System.Windows.Forms.Button
#End Region
End Class
