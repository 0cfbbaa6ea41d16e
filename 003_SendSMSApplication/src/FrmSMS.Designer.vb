<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSMS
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.TxtTo = New System.Windows.Forms.TextBox()
        Me.Txtsubject = New System.Windows.Forms.TextBox()
        Me.TxtFrom = New System.Windows.Forms.TextBox()
        Me.BtnSend = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtMessage = New System.Windows.Forms.TextBox()
        Me.ChkShowPassword = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnAttach3 = New System.Windows.Forms.Button()
        Me.LblAttach3 = New System.Windows.Forms.Label()
        Me.LblAttach2 = New System.Windows.Forms.Label()
        Me.BtnAttach2 = New System.Windows.Forms.Button()
        Me.BtnAttach1 = New System.Windows.Forms.Button()
        Me.LblAttach1 = New System.Windows.Forms.Label()
        Me.TxtBcc = New System.Windows.Forms.TextBox()
        Me.TxtCc = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OFDAttch1 = New System.Windows.Forms.OpenFileDialog()
        Me.OFDAttch2 = New System.Windows.Forms.OpenFileDialog()
        Me.OFDAttch3 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Application Password"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "To"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(21, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Subject"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "email id"
        '
        'TxtPassword
        '
        Me.TxtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPassword.Location = New System.Drawing.Point(186, 53)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.Size = New System.Drawing.Size(280, 24)
        Me.TxtPassword.TabIndex = 3
        '
        'TxtTo
        '
        Me.TxtTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTo.Location = New System.Drawing.Point(105, 28)
        Me.TxtTo.Name = "TxtTo"
        Me.TxtTo.Size = New System.Drawing.Size(477, 24)
        Me.TxtTo.TabIndex = 1
        '
        'Txtsubject
        '
        Me.Txtsubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtsubject.Location = New System.Drawing.Point(105, 126)
        Me.Txtsubject.Name = "Txtsubject"
        Me.Txtsubject.Size = New System.Drawing.Size(477, 24)
        Me.Txtsubject.TabIndex = 7
        '
        'TxtFrom
        '
        Me.TxtFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFrom.Location = New System.Drawing.Point(185, 24)
        Me.TxtFrom.Name = "TxtFrom"
        Me.TxtFrom.Size = New System.Drawing.Size(373, 24)
        Me.TxtFrom.TabIndex = 1
        '
        'BtnSend
        '
        Me.BtnSend.Location = New System.Drawing.Point(484, 408)
        Me.BtnSend.Name = "BtnSend"
        Me.BtnSend.Size = New System.Drawing.Size(75, 23)
        Me.BtnSend.TabIndex = 10
        Me.BtnSend.Text = "Send"
        Me.BtnSend.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(496, 579)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(75, 23)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "Exit"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(21, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 20)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Body"
        '
        'TxtMessage
        '
        Me.TxtMessage.Location = New System.Drawing.Point(105, 168)
        Me.TxtMessage.Multiline = True
        Me.TxtMessage.Name = "TxtMessage"
        Me.TxtMessage.Size = New System.Drawing.Size(470, 171)
        Me.TxtMessage.TabIndex = 9
        '
        'ChkShowPassword
        '
        Me.ChkShowPassword.AutoSize = True
        Me.ChkShowPassword.Location = New System.Drawing.Point(186, 83)
        Me.ChkShowPassword.Name = "ChkShowPassword"
        Me.ChkShowPassword.Size = New System.Drawing.Size(123, 20)
        Me.ChkShowPassword.TabIndex = 4
        Me.ChkShowPassword.Text = "Show Password"
        Me.ChkShowPassword.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.GroupBox1.Controls.Add(Me.TxtFrom)
        Me.GroupBox1.Controls.Add(Me.ChkShowPassword)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtPassword)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(588, 108)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sender Infromation"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnAttach3)
        Me.GroupBox2.Controls.Add(Me.LblAttach3)
        Me.GroupBox2.Controls.Add(Me.LblAttach2)
        Me.GroupBox2.Controls.Add(Me.BtnAttach2)
        Me.GroupBox2.Controls.Add(Me.BtnAttach1)
        Me.GroupBox2.Controls.Add(Me.LblAttach1)
        Me.GroupBox2.Controls.Add(Me.TxtBcc)
        Me.GroupBox2.Controls.Add(Me.TxtCc)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TxtTo)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TxtMessage)
        Me.GroupBox2.Controls.Add(Me.BtnSend)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Txtsubject)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 125)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(588, 447)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Receiver information"
        '
        'BtnAttach3
        '
        Me.BtnAttach3.Location = New System.Drawing.Point(106, 409)
        Me.BtnAttach3.Name = "BtnAttach3"
        Me.BtnAttach3.Size = New System.Drawing.Size(95, 23)
        Me.BtnAttach3.TabIndex = 16
        Me.BtnAttach3.Text = "Attachment 3"
        Me.BtnAttach3.UseVisualStyleBackColor = True
        '
        'LblAttach3
        '
        Me.LblAttach3.AutoSize = True
        Me.LblAttach3.Location = New System.Drawing.Point(232, 413)
        Me.LblAttach3.Name = "LblAttach3"
        Me.LblAttach3.Size = New System.Drawing.Size(41, 16)
        Me.LblAttach3.TabIndex = 15
        Me.LblAttach3.Text = "None"
        '
        'LblAttach2
        '
        Me.LblAttach2.AutoSize = True
        Me.LblAttach2.Location = New System.Drawing.Point(232, 385)
        Me.LblAttach2.Name = "LblAttach2"
        Me.LblAttach2.Size = New System.Drawing.Size(41, 16)
        Me.LblAttach2.TabIndex = 14
        Me.LblAttach2.Text = "None"
        '
        'BtnAttach2
        '
        Me.BtnAttach2.Location = New System.Drawing.Point(105, 381)
        Me.BtnAttach2.Name = "BtnAttach2"
        Me.BtnAttach2.Size = New System.Drawing.Size(96, 23)
        Me.BtnAttach2.TabIndex = 13
        Me.BtnAttach2.Text = "Attachment 2"
        Me.BtnAttach2.UseVisualStyleBackColor = True
        '
        'BtnAttach1
        '
        Me.BtnAttach1.Location = New System.Drawing.Point(105, 352)
        Me.BtnAttach1.Name = "BtnAttach1"
        Me.BtnAttach1.Size = New System.Drawing.Size(96, 23)
        Me.BtnAttach1.TabIndex = 12
        Me.BtnAttach1.Text = "Attachment 1"
        Me.BtnAttach1.UseVisualStyleBackColor = True
        '
        'LblAttach1
        '
        Me.LblAttach1.AutoSize = True
        Me.LblAttach1.Location = New System.Drawing.Point(232, 356)
        Me.LblAttach1.Name = "LblAttach1"
        Me.LblAttach1.Size = New System.Drawing.Size(41, 16)
        Me.LblAttach1.TabIndex = 11
        Me.LblAttach1.Text = "None"
        '
        'TxtBcc
        '
        Me.TxtBcc.Location = New System.Drawing.Point(105, 92)
        Me.TxtBcc.Name = "TxtBcc"
        Me.TxtBcc.Size = New System.Drawing.Size(477, 22)
        Me.TxtBcc.TabIndex = 5
        '
        'TxtCc
        '
        Me.TxtCc.Location = New System.Drawing.Point(105, 61)
        Me.TxtCc.Name = "TxtCc"
        Me.TxtCc.Size = New System.Drawing.Size(477, 22)
        Me.TxtCc.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Bcc"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cc"
        '
        'OFDAttch1
        '
        Me.OFDAttch1.FileName = "OpenFileDialog1"
        '
        'OFDAttch2
        '
        Me.OFDAttch2.FileName = "OpenFileDialog1"
        '
        'OFDAttch3
        '
        Me.OFDAttch3.FileName = "OpenFileDialog1"
        '
        'FrmSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(617, 614)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmSMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents TxtTo As System.Windows.Forms.TextBox
    Friend WithEvents Txtsubject As System.Windows.Forms.TextBox
    Friend WithEvents TxtFrom As System.Windows.Forms.TextBox
    Friend WithEvents BtnSend As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtMessage As System.Windows.Forms.TextBox
    Friend WithEvents ChkShowPassword As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtBcc As System.Windows.Forms.TextBox
    Friend WithEvents TxtCc As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblAttach1 As System.Windows.Forms.Label
    Friend WithEvents BtnAttach1 As System.Windows.Forms.Button
    Friend WithEvents OFDAttch1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LblAttach2 As System.Windows.Forms.Label
    Friend WithEvents BtnAttach2 As System.Windows.Forms.Button
    Friend WithEvents OFDAttch2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnAttach3 As System.Windows.Forms.Button
    Friend WithEvents LblAttach3 As System.Windows.Forms.Label
    Friend WithEvents OFDAttch3 As System.Windows.Forms.OpenFileDialog

End Class
