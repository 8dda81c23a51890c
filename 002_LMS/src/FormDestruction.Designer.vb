<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDestruction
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
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtRegID = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.txtDestroyTime = New System.Windows.Forms.TextBox
        Me.txtDestroycode = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.buttonManualDes = New System.Windows.Forms.Button
        Me.label6 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.textBoxActKey = New System.Windows.Forms.TextBox
        Me.buttonAutoDes = New System.Windows.Forms.Button
        Me.groupBox2 = New System.Windows.Forms.GroupBox
        Me.buttonClose = New System.Windows.Forms.Button
        Me.groupBox1.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.Label7)
        Me.groupBox1.Controls.Add(Me.txtRegID)
        Me.groupBox1.Controls.Add(Me.label4)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.txtDestroyTime)
        Me.groupBox1.Controls.Add(Me.txtDestroycode)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Location = New System.Drawing.Point(8, 8)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(408, 184)
        Me.groupBox1.TabIndex = 3
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Huỷ phần mềm bằng thủ công"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 97)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "ID Bản quyền: "
        '
        'txtRegID
        '
        Me.txtRegID.Location = New System.Drawing.Point(96, 94)
        Me.txtRegID.Name = "txtRegID"
        Me.txtRegID.ReadOnly = True
        Me.txtRegID.Size = New System.Drawing.Size(294, 20)
        Me.txtRegID.TabIndex = 7
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(10, 151)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(61, 13)
        Me.label4.TabIndex = 6
        Me.label4.Text = "Mã huỷ ưt:"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(10, 123)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(74, 13)
        Me.label3.TabIndex = 5
        Me.label3.Text = "Ngày huỷ ưt:"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(8, 70)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(350, 13)
        Me.label2.TabIndex = 4
        Me.label2.Text = "Yêu cầu: Thao tác huỷ phần mềm thủ công yêu câu cấp mã huỷ phần mềm."
        '
        'txtDestroyTime
        '
        Me.txtDestroyTime.Location = New System.Drawing.Point(96, 148)
        Me.txtDestroyTime.Name = "txtDestroyTime"
        Me.txtDestroyTime.ReadOnly = True
        Me.txtDestroyTime.Size = New System.Drawing.Size(294, 20)
        Me.txtDestroyTime.TabIndex = 3
        '
        'txtDestroycode
        '
        Me.txtDestroycode.Location = New System.Drawing.Point(96, 120)
        Me.txtDestroycode.Name = "txtDestroycode"
        Me.txtDestroycode.ReadOnly = True
        Me.txtDestroycode.Size = New System.Drawing.Size(294, 20)
        Me.txtDestroycode.TabIndex = 2
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(8, 22)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(382, 30)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Yêu cầu: Cần lấy mã huỷ phần mềm từ máy chủ và khai báo cho đỡ thương mại điện t" & _
            "ử."
        '
        'buttonManualDes
        '
        Me.buttonManualDes.Location = New System.Drawing.Point(318, 198)
        Me.buttonManualDes.Name = "buttonManualDes"
        Me.buttonManualDes.Size = New System.Drawing.Size(91, 23)
        Me.buttonManualDes.TabIndex = 1
        Me.buttonManualDes.Text = "Lấy mã huỷ"
        Me.buttonManualDes.UseVisualStyleBackColor = True
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(20, 66)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(78, 13)
        Me.label6.TabIndex = 2
        Me.label6.Text = "Mã kích hoạt:"
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(8, 22)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(382, 30)
        Me.label5.TabIndex = 1
        Me.label5.Text = "Yêu cầu: giám đốc phải cung cấp mã kích hoạt"
        '
        'textBoxActKey
        '
        Me.textBoxActKey.Location = New System.Drawing.Point(98, 62)
        Me.textBoxActKey.Name = "textBoxActKey"
        Me.textBoxActKey.Size = New System.Drawing.Size(198, 20)
        Me.textBoxActKey.TabIndex = 3
        '
        'buttonAutoDes
        '
        Me.buttonAutoDes.Location = New System.Drawing.Point(300, 60)
        Me.buttonAutoDes.Name = "buttonAutoDes"
        Me.buttonAutoDes.Size = New System.Drawing.Size(91, 23)
        Me.buttonAutoDes.TabIndex = 4
        Me.buttonAutoDes.Text = "Huỷ phần mềm"
        Me.buttonAutoDes.UseVisualStyleBackColor = True
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.buttonAutoDes)
        Me.groupBox2.Controls.Add(Me.textBoxActKey)
        Me.groupBox2.Controls.Add(Me.label6)
        Me.groupBox2.Controls.Add(Me.label5)
        Me.groupBox2.Location = New System.Drawing.Point(19, 238)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(408, 98)
        Me.groupBox2.TabIndex = 4
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "Huỷ phần mềm trực tuyến"
        '
        'buttonClose
        '
        Me.buttonClose.Location = New System.Drawing.Point(240, 198)
        Me.buttonClose.Name = "buttonClose"
        Me.buttonClose.Size = New System.Drawing.Size(75, 23)
        Me.buttonClose.TabIndex = 5
        Me.buttonClose.Text = "Thoát"
        Me.buttonClose.UseVisualStyleBackColor = True
        '
        'FormDestruction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(424, 238)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.buttonClose)
        Me.Controls.Add(Me.buttonManualDes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormDestruction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Huỷ bản quyền"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents txtDestroyTime As System.Windows.Forms.TextBox
    Private WithEvents txtDestroycode As System.Windows.Forms.TextBox
    Private WithEvents buttonManualDes As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents textBoxActKey As System.Windows.Forms.TextBox
    Private WithEvents buttonAutoDes As System.Windows.Forms.Button
    Private WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents buttonClose As System.Windows.Forms.Button
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents txtRegID As System.Windows.Forms.TextBox

End Class
