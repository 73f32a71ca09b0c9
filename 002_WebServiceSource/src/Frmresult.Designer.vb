<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmresult
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pid_tb = New System.Windows.Forms.TextBox()
        Me.apap_lb = New System.Windows.Forms.Label()
        Me.changepop_lb = New System.Windows.Forms.Label()
        Me.pidpop_lb = New System.Windows.Forms.Label()
        Me.relocate_lb = New System.Windows.Forms.Label()
        Me.house_lb = New System.Windows.Forms.Label()
        Me.hidpop_lb = New System.Windows.Forms.Label()
        Me.detailemp_lb = New System.Windows.Forms.Label()
        Me.listemp_lb = New System.Windows.Forms.Label()
        Me.TextBox_out = New System.Windows.Forms.TextBox()
        Me.hid_tb = New System.Windows.Forms.TextBox()
        Me.year_tb = New System.Windows.Forms.TextBox()
        Me.month_tb = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'pid_tb
        '
        Me.pid_tb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.pid_tb.Location = New System.Drawing.Point(11, 46)
        Me.pid_tb.Name = "pid_tb"
        Me.pid_tb.Size = New System.Drawing.Size(191, 27)
        Me.pid_tb.TabIndex = 0
        '
        'apap_lb
        '
        Me.apap_lb.AutoSize = True
        Me.apap_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.apap_lb.Location = New System.Drawing.Point(9, 155)
        Me.apap_lb.Name = "apap_lb"
        Me.apap_lb.Size = New System.Drawing.Size(384, 22)
        Me.apap_lb.TabIndex = 1
        Me.apap_lb.Text = "ค้นหารายการบุคคลต่างด้าวด้วยเลขประจำตัวประชาชน "
        '
        'changepop_lb
        '
        Me.changepop_lb.AutoSize = True
        Me.changepop_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.changepop_lb.Location = New System.Drawing.Point(9, 191)
        Me.changepop_lb.Name = "changepop_lb"
        Me.changepop_lb.Size = New System.Drawing.Size(226, 22)
        Me.changepop_lb.TabIndex = 2
        Me.changepop_lb.Text = "ค้นหารายการเปลี่ยนแปลงบุคคล"
        '
        'pidpop_lb
        '
        Me.pidpop_lb.AutoSize = True
        Me.pidpop_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.pidpop_lb.Location = New System.Drawing.Point(10, 228)
        Me.pidpop_lb.Name = "pidpop_lb"
        Me.pidpop_lb.Size = New System.Drawing.Size(331, 22)
        Me.pidpop_lb.TabIndex = 3
        Me.pidpop_lb.Text = "ค้นหารายการบุคคลด้วยเลขประจำตัวประชาชน "
        '
        'relocate_lb
        '
        Me.relocate_lb.AutoSize = True
        Me.relocate_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.relocate_lb.Location = New System.Drawing.Point(9, 263)
        Me.relocate_lb.Name = "relocate_lb"
        Me.relocate_lb.Size = New System.Drawing.Size(129, 22)
        Me.relocate_lb.TabIndex = 4
        Me.relocate_lb.Text = "ค้นหารายการย้าย"
        '
        'house_lb
        '
        Me.house_lb.AutoSize = True
        Me.house_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.house_lb.Location = New System.Drawing.Point(9, 302)
        Me.house_lb.Name = "house_lb"
        Me.house_lb.Size = New System.Drawing.Size(294, 22)
        Me.house_lb.TabIndex = 5
        Me.house_lb.Text = "ค้นหารายการบ้านด้วยเลขรหัสประจำบ้าน "
        '
        'hidpop_lb
        '
        Me.hidpop_lb.AutoSize = True
        Me.hidpop_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.hidpop_lb.Location = New System.Drawing.Point(9, 343)
        Me.hidpop_lb.Name = "hidpop_lb"
        Me.hidpop_lb.Size = New System.Drawing.Size(178, 22)
        Me.hidpop_lb.TabIndex = 6
        Me.hidpop_lb.Text = "ค้นหารายการคนในบ้าน "
        '
        'detailemp_lb
        '
        Me.detailemp_lb.AutoSize = True
        Me.detailemp_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.detailemp_lb.Location = New System.Drawing.Point(9, 383)
        Me.detailemp_lb.Name = "detailemp_lb"
        Me.detailemp_lb.Size = New System.Drawing.Size(364, 22)
        Me.detailemp_lb.TabIndex = 7
        Me.detailemp_lb.Text = "รายงานเฉพาะบุคคลที่ใช้งานผ่านระบบ AMI / RENLANEX"
        '
        'listemp_lb
        '
        Me.listemp_lb.AutoSize = True
        Me.listemp_lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.listemp_lb.Location = New System.Drawing.Point(9, 422)
        Me.listemp_lb.Name = "listemp_lb"
        Me.listemp_lb.Size = New System.Drawing.Size(332, 22)
        Me.listemp_lb.TabIndex = 8
        Me.listemp_lb.Text = "รายงานจำนวนผ้ใช้งานผ่านระบบ AMI / RENLANEX "
        '
        'TextBox_out
        '
        Me.TextBox_out.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TextBox_out.Location = New System.Drawing.Point(447, 12)
        Me.TextBox_out.Multiline = True
        Me.TextBox_out.Name = "TextBox_out"
        Me.TextBox_out.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_out.Size = New System.Drawing.Size(609, 485)
        Me.TextBox_out.TabIndex = 9
        '
        'hid_tb
        '
        Me.hid_tb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.hid_tb.Location = New System.Drawing.Point(227, 46)
        Me.hid_tb.Name = "hid_tb"
        Me.hid_tb.Size = New System.Drawing.Size(191, 27)
        Me.hid_tb.TabIndex = 10
        '
        'year_tb
        '
        Me.year_tb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.year_tb.Location = New System.Drawing.Point(227, 109)
        Me.year_tb.Name = "year_tb"
        Me.year_tb.Size = New System.Drawing.Size(191, 27)
        Me.year_tb.TabIndex = 12
        '
        'month_tb
        '
        Me.month_tb.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.month_tb.Location = New System.Drawing.Point(11, 109)
        Me.month_tb.Name = "month_tb"
        Me.month_tb.Size = New System.Drawing.Size(191, 27)
        Me.month_tb.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 22)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "เลขประจำตัวประชาชน "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(223, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 22)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "เลขประจำบ้าน"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(223, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 22)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "ปี"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 22)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "เดือน"
        '
        'Frmresult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 509)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.year_tb)
        Me.Controls.Add(Me.month_tb)
        Me.Controls.Add(Me.hid_tb)
        Me.Controls.Add(Me.TextBox_out)
        Me.Controls.Add(Me.listemp_lb)
        Me.Controls.Add(Me.detailemp_lb)
        Me.Controls.Add(Me.hidpop_lb)
        Me.Controls.Add(Me.house_lb)
        Me.Controls.Add(Me.relocate_lb)
        Me.Controls.Add(Me.pidpop_lb)
        Me.Controls.Add(Me.changepop_lb)
        Me.Controls.Add(Me.apap_lb)
        Me.Controls.Add(Me.pid_tb)
        Me.Name = "Frmresult"
        Me.Text = "Frmresult"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pid_tb As System.Windows.Forms.TextBox
    Friend WithEvents apap_lb As System.Windows.Forms.Label
    Friend WithEvents changepop_lb As System.Windows.Forms.Label
    Friend WithEvents pidpop_lb As System.Windows.Forms.Label
    Friend WithEvents relocate_lb As System.Windows.Forms.Label
    Friend WithEvents house_lb As System.Windows.Forms.Label
    Friend WithEvents hidpop_lb As System.Windows.Forms.Label
    Friend WithEvents detailemp_lb As System.Windows.Forms.Label
    Friend WithEvents listemp_lb As System.Windows.Forms.Label
    Friend WithEvents TextBox_out As System.Windows.Forms.TextBox
    Friend WithEvents hid_tb As System.Windows.Forms.TextBox
    Friend WithEvents year_tb As System.Windows.Forms.TextBox
    Friend WithEvents month_tb As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
