<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmSMC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents cmdGetAuthorize As System.Windows.Forms.Button
    Public WithEvents cmdVerifyFP As System.Windows.Forms.Button
    Public WithEvents cmdReqFP As System.Windows.Forms.Button
    Public WithEvents optFP1 As System.Windows.Forms.RadioButton
    Public WithEvents optFP12 As System.Windows.Forms.RadioButton
    Public WithEvents optFP2 As System.Windows.Forms.RadioButton
    Public WithEvents cmdClearImage As System.Windows.Forms.Button
    Public WithEvents FPImg As System.Windows.Forms.PictureBox
    Public WithEvents frameFP As System.Windows.Forms.GroupBox
    Public WithEvents cmdVerifyPIN As System.Windows.Forms.Button
    Public WithEvents framePIN2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdGetMatchStatus As System.Windows.Forms.Button
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents txtOut As System.Windows.Forms.TextBox
    Public WithEvents cmdGetATR As System.Windows.Forms.Button
    Public WithEvents cmdGetCID As System.Windows.Forms.Button
    Public WithEvents cmdListReader As System.Windows.Forms.Button
    Public WithEvents cmdOpenReader As System.Windows.Forms.Button
    Public WithEvents txtReaderName As System.Windows.Forms.TextBox
    Public WithEvents Frame9 As System.Windows.Forms.GroupBox
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents cmdReqRandom As System.Windows.Forms.Button
    Public WithEvents cmdIntAuth As System.Windows.Forms.Button
    Public WithEvents cmdCloseReader As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmdGetAuthorize = New System.Windows.Forms.Button()
        Me.frameFP = New System.Windows.Forms.GroupBox()
        Me.cmdVerifyFP = New System.Windows.Forms.Button()
        Me.cmdReqFP = New System.Windows.Forms.Button()
        Me.optFP1 = New System.Windows.Forms.RadioButton()
        Me.optFP12 = New System.Windows.Forms.RadioButton()
        Me.optFP2 = New System.Windows.Forms.RadioButton()
        Me.cmdClearImage = New System.Windows.Forms.Button()
        Me.FPImg = New System.Windows.Forms.PictureBox()
        Me.framePIN2 = New System.Windows.Forms.GroupBox()
        Me.cmdVerifyPIN = New System.Windows.Forms.Button()
        Me.cmdGetMatchStatus = New System.Windows.Forms.Button()
        Me.txtOut = New System.Windows.Forms.TextBox()
        Me.cmdGetATR = New System.Windows.Forms.Button()
        Me.cmdGetCID = New System.Windows.Forms.Button()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.cmdListReader = New System.Windows.Forms.Button()
        Me.cmdOpenReader = New System.Windows.Forms.Button()
        Me.txtReaderName = New System.Windows.Forms.TextBox()
        Me.cmdReqRandom = New System.Windows.Forms.Button()
        Me.cmdIntAuth = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdCloseReader = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.frameFP.SuspendLayout()
        CType(Me.FPImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.framePIN2.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdGetAuthorize)
        Me.Frame2.Controls.Add(Me.frameFP)
        Me.Frame2.Controls.Add(Me.framePIN2)
        Me.Frame2.Controls.Add(Me.cmdGetMatchStatus)
        Me.Frame2.Enabled = False
        Me.Frame2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 136)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(377, 273)
        Me.Frame2.TabIndex = 12
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "[6] Get Match Status"
        '
        'cmdGetAuthorize
        '
        Me.cmdGetAuthorize.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetAuthorize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetAuthorize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetAuthorize.Location = New System.Drawing.Point(8, 24)
        Me.cmdGetAuthorize.Name = "cmdGetAuthorize"
        Me.cmdGetAuthorize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGetAuthorize.Size = New System.Drawing.Size(361, 25)
        Me.cmdGetAuthorize.TabIndex = 23
        Me.cmdGetAuthorize.Text = "[6.1] Get authorize"
        Me.cmdGetAuthorize.UseVisualStyleBackColor = False
        '
        'frameFP
        '
        Me.frameFP.BackColor = System.Drawing.SystemColors.Control
        Me.frameFP.Controls.Add(Me.cmdVerifyFP)
        Me.frameFP.Controls.Add(Me.cmdReqFP)
        Me.frameFP.Controls.Add(Me.optFP1)
        Me.frameFP.Controls.Add(Me.optFP12)
        Me.frameFP.Controls.Add(Me.optFP2)
        Me.frameFP.Controls.Add(Me.cmdClearImage)
        Me.frameFP.Controls.Add(Me.FPImg)
        Me.frameFP.Enabled = False
        Me.frameFP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.frameFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameFP.Location = New System.Drawing.Point(8, 48)
        Me.frameFP.Name = "frameFP"
        Me.frameFP.Padding = New System.Windows.Forms.Padding(0)
        Me.frameFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameFP.Size = New System.Drawing.Size(233, 161)
        Me.frameFP.TabIndex = 16
        Me.frameFP.TabStop = False
        Me.frameFP.Text = "Authorize = FP"
        '
        'cmdVerifyFP
        '
        Me.cmdVerifyFP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVerifyFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVerifyFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVerifyFP.Location = New System.Drawing.Point(120, 120)
        Me.cmdVerifyFP.Name = "cmdVerifyFP"
        Me.cmdVerifyFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVerifyFP.Size = New System.Drawing.Size(100, 37)
        Me.cmdVerifyFP.TabIndex = 22
        Me.cmdVerifyFP.Text = "[6.2.2] Verify FP"
        Me.cmdVerifyFP.UseVisualStyleBackColor = False
        '
        'cmdReqFP
        '
        Me.cmdReqFP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReqFP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReqFP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReqFP.Location = New System.Drawing.Point(120, 80)
        Me.cmdReqFP.Name = "cmdReqFP"
        Me.cmdReqFP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReqFP.Size = New System.Drawing.Size(100, 37)
        Me.cmdReqFP.TabIndex = 21
        Me.cmdReqFP.Text = "[6.2.1] Set required FP"
        Me.cmdReqFP.UseVisualStyleBackColor = False
        '
        'optFP1
        '
        Me.optFP1.BackColor = System.Drawing.SystemColors.Control
        Me.optFP1.Checked = True
        Me.optFP1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFP1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFP1.Location = New System.Drawing.Point(136, 24)
        Me.optFP1.Name = "optFP1"
        Me.optFP1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFP1.Size = New System.Drawing.Size(65, 16)
        Me.optFP1.TabIndex = 20
        Me.optFP1.TabStop = True
        Me.optFP1.Text = "FP 1"
        Me.optFP1.UseVisualStyleBackColor = False
        '
        'optFP12
        '
        Me.optFP12.BackColor = System.Drawing.SystemColors.Control
        Me.optFP12.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFP12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFP12.Location = New System.Drawing.Point(136, 56)
        Me.optFP12.Name = "optFP12"
        Me.optFP12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFP12.Size = New System.Drawing.Size(81, 16)
        Me.optFP12.TabIndex = 19
        Me.optFP12.TabStop = True
        Me.optFP12.Text = "FP 1 and 2"
        Me.optFP12.UseVisualStyleBackColor = False
        '
        'optFP2
        '
        Me.optFP2.BackColor = System.Drawing.SystemColors.Control
        Me.optFP2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFP2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFP2.Location = New System.Drawing.Point(136, 40)
        Me.optFP2.Name = "optFP2"
        Me.optFP2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFP2.Size = New System.Drawing.Size(73, 16)
        Me.optFP2.TabIndex = 18
        Me.optFP2.TabStop = True
        Me.optFP2.Text = "FP 2"
        Me.optFP2.UseVisualStyleBackColor = False
        '
        'cmdClearImage
        '
        Me.cmdClearImage.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearImage.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearImage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearImage.Location = New System.Drawing.Point(8, 136)
        Me.cmdClearImage.Name = "cmdClearImage"
        Me.cmdClearImage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearImage.Size = New System.Drawing.Size(96, 22)
        Me.cmdClearImage.TabIndex = 17
        Me.cmdClearImage.Text = "Clear Image"
        Me.cmdClearImage.UseVisualStyleBackColor = False
        '
        'FPImg
        '
        Me.FPImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPImg.Cursor = System.Windows.Forms.Cursors.Default
        Me.FPImg.Location = New System.Drawing.Point(8, 24)
        Me.FPImg.Name = "FPImg"
        Me.FPImg.Size = New System.Drawing.Size(96, 109)
        Me.FPImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FPImg.TabIndex = 23
        Me.FPImg.TabStop = False
        '
        'framePIN2
        '
        Me.framePIN2.BackColor = System.Drawing.SystemColors.Control
        Me.framePIN2.Controls.Add(Me.cmdVerifyPIN)
        Me.framePIN2.Enabled = False
        Me.framePIN2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.framePIN2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePIN2.Location = New System.Drawing.Point(248, 48)
        Me.framePIN2.Name = "framePIN2"
        Me.framePIN2.Padding = New System.Windows.Forms.Padding(0)
        Me.framePIN2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framePIN2.Size = New System.Drawing.Size(121, 161)
        Me.framePIN2.TabIndex = 14
        Me.framePIN2.TabStop = False
        Me.framePIN2.Text = "Authorize= PIN"
        '
        'cmdVerifyPIN
        '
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
        '
        'cmdGetMatchStatus
        '
        Me.cmdGetMatchStatus.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetMatchStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetMatchStatus.Enabled = False
        Me.cmdGetMatchStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetMatchStatus.Location = New System.Drawing.Point(8, 216)
        Me.cmdGetMatchStatus.Name = "cmdGetMatchStatus"
        Me.cmdGetMatchStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGetMatchStatus.Size = New System.Drawing.Size(356, 49)
        Me.cmdGetMatchStatus.TabIndex = 13
        Me.cmdGetMatchStatus.Text = "[6.3] Get Match Status (3des encrypt)"
        Me.cmdGetMatchStatus.UseVisualStyleBackColor = False
        '
        'txtOut
        '
        Me.txtOut.AcceptsReturn = True
        Me.txtOut.BackColor = System.Drawing.SystemColors.Window
        Me.txtOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOut.Location = New System.Drawing.Point(392, 8)
        Me.txtOut.MaxLength = 0
        Me.txtOut.Multiline = True
        Me.txtOut.Name = "txtOut"
        Me.txtOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOut.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOut.Size = New System.Drawing.Size(321, 499)
        Me.txtOut.TabIndex = 11
        '
        'cmdGetATR
        '
        Me.cmdGetATR.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetATR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetATR.Enabled = False
        Me.cmdGetATR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetATR.Location = New System.Drawing.Point(8, 104)
        Me.cmdGetATR.Name = "cmdGetATR"
        Me.cmdGetATR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGetATR.Size = New System.Drawing.Size(103, 25)
        Me.cmdGetATR.TabIndex = 10
        Me.cmdGetATR.Text = "[3]  Get PID"
        Me.cmdGetATR.UseVisualStyleBackColor = False
        '
        'cmdGetCID
        '
        Me.cmdGetCID.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetCID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetCID.Enabled = False
        Me.cmdGetCID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGetCID.Location = New System.Drawing.Point(112, 104)
        Me.cmdGetCID.Name = "cmdGetCID"
        Me.cmdGetCID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGetCID.Size = New System.Drawing.Size(105, 25)
        Me.cmdGetCID.TabIndex = 9
        Me.cmdGetCID.Text = "[4] Get CID"
        Me.cmdGetCID.UseVisualStyleBackColor = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.Frame9)
        Me.Frame8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(8, 0)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(377, 97)
        Me.Frame8.TabIndex = 4
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Begin"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.cmdListReader)
        Me.Frame9.Controls.Add(Me.cmdOpenReader)
        Me.Frame9.Controls.Add(Me.txtReaderName)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(8, 16)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(361, 73)
        Me.Frame9.TabIndex = 5
        Me.Frame9.TabStop = False
        '
        'cmdListReader
        '
        Me.cmdListReader.BackColor = System.Drawing.SystemColors.Control
        Me.cmdListReader.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdListReader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdListReader.Location = New System.Drawing.Point(8, 16)
        Me.cmdListReader.Name = "cmdListReader"
        Me.cmdListReader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdListReader.Size = New System.Drawing.Size(165, 24)
        Me.cmdListReader.TabIndex = 8
        Me.cmdListReader.Text = "[1] List reader"
        Me.cmdListReader.UseVisualStyleBackColor = False
        '
        'cmdOpenReader
        '
        Me.cmdOpenReader.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpenReader.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpenReader.Enabled = False
        Me.cmdOpenReader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpenReader.Location = New System.Drawing.Point(184, 16)
        Me.cmdOpenReader.Name = "cmdOpenReader"
        Me.cmdOpenReader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpenReader.Size = New System.Drawing.Size(169, 24)
        Me.cmdOpenReader.TabIndex = 7
        Me.cmdOpenReader.Text = "[2] Open reader"
        Me.cmdOpenReader.UseVisualStyleBackColor = False
        '
        'txtReaderName
        '
        Me.txtReaderName.AcceptsReturn = True
        Me.txtReaderName.BackColor = System.Drawing.SystemColors.Window
        Me.txtReaderName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReaderName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReaderName.Location = New System.Drawing.Point(8, 40)
        Me.txtReaderName.MaxLength = 0
        Me.txtReaderName.Name = "txtReaderName"
        Me.txtReaderName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReaderName.Size = New System.Drawing.Size(345, 23)
        Me.txtReaderName.TabIndex = 6
        '
        'cmdReqRandom
        '
        Me.cmdReqRandom.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReqRandom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReqRandom.Enabled = False
        Me.cmdReqRandom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmdReqRandom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReqRandom.Location = New System.Drawing.Point(223, 104)
        Me.cmdReqRandom.Name = "cmdReqRandom"
        Me.cmdReqRandom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReqRandom.Size = New System.Drawing.Size(162, 25)
        Me.cmdReqRandom.TabIndex = 3
        Me.cmdReqRandom.Text = "[5] Random WebService"
        Me.cmdReqRandom.UseVisualStyleBackColor = False
        '
        'cmdIntAuth
        '
        Me.cmdIntAuth.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIntAuth.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIntAuth.Enabled = False
        Me.cmdIntAuth.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cmdIntAuth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIntAuth.Location = New System.Drawing.Point(16, 410)
        Me.cmdIntAuth.Name = "cmdIntAuth"
        Me.cmdIntAuth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIntAuth.Size = New System.Drawing.Size(355, 34)
        Me.cmdIntAuth.TabIndex = 2
        Me.cmdIntAuth.Text = "[7] Web Service Authen "
        Me.cmdIntAuth.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdCloseReader)
        Me.Frame1.Enabled = False
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 450)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(377, 57)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "End"
        '
        'cmdCloseReader
        '
        Me.cmdCloseReader.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCloseReader.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCloseReader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCloseReader.Location = New System.Drawing.Point(8, 16)
        Me.cmdCloseReader.Name = "cmdCloseReader"
        Me.cmdCloseReader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCloseReader.Size = New System.Drawing.Size(360, 33)
        Me.cmdCloseReader.TabIndex = 1
        Me.cmdCloseReader.Text = "[8] Close reader"
        Me.cmdCloseReader.UseVisualStyleBackColor = False
        '
        'FrmSMC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(712, 515)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txtOut)
        Me.Controls.Add(Me.cmdGetATR)
        Me.Controls.Add(Me.cmdGetCID)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.cmdReqRandom)
        Me.Controls.Add(Me.cmdIntAuth)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSMC"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMC Example"
        Me.Frame2.ResumeLayout(False)
        Me.frameFP.ResumeLayout(False)
        CType(Me.FPImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.framePIN2.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
