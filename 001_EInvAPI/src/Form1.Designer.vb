<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.BtnYes = New System.Windows.Forms.Button()
        Me.TxtJsonPath = New System.Windows.Forms.TextBox()
        Me.TxtJSON = New System.Windows.Forms.TextBox()
        Me.TxtGstNo = New System.Windows.Forms.TextBox()
        Me.TxtAPIUser = New System.Windows.Forms.TextBox()
        Me.TxtAPIPw = New System.Windows.Forms.TextBox()
        Me.TxtGSPName = New System.Windows.Forms.TextBox()
        Me.TxtASPUser = New System.Windows.Forms.TextBox()
        Me.TxtASPpw = New System.Windows.Forms.TextBox()
        Me.TxtAurl = New System.Windows.Forms.TextBox()
        Me.TxtBurl = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BtnNo = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtIRNPath = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtIRN = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtQR = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TxtDocDt = New System.Windows.Forms.TextBox()
        Me.TxtDocNo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PBQrImage = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PBQrImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnYes
        '
        Me.BtnYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnYes.Location = New System.Drawing.Point(467, 43)
        Me.BtnYes.Name = "BtnYes"
        Me.BtnYes.Size = New System.Drawing.Size(83, 30)
        Me.BtnYes.TabIndex = 0
        Me.BtnYes.Text = "&Yes"
        Me.BtnYes.UseVisualStyleBackColor = True
        '
        'TxtJsonPath
        '
        Me.TxtJsonPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtJsonPath.Location = New System.Drawing.Point(155, 11)
        Me.TxtJsonPath.Name = "TxtJsonPath"
        Me.TxtJsonPath.Size = New System.Drawing.Size(217, 26)
        Me.TxtJsonPath.TabIndex = 1
        '
        'TxtJSON
        '
        Me.TxtJSON.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtJSON.Location = New System.Drawing.Point(155, 43)
        Me.TxtJSON.Name = "TxtJSON"
        Me.TxtJSON.Size = New System.Drawing.Size(217, 26)
        Me.TxtJSON.TabIndex = 0
        '
        'TxtGstNo
        '
        Me.TxtGstNo.Location = New System.Drawing.Point(531, 16)
        Me.TxtGstNo.Name = "TxtGstNo"
        Me.TxtGstNo.Size = New System.Drawing.Size(217, 20)
        Me.TxtGstNo.TabIndex = 4
        '
        'TxtAPIUser
        '
        Me.TxtAPIUser.Location = New System.Drawing.Point(104, 15)
        Me.TxtAPIUser.Name = "TxtAPIUser"
        Me.TxtAPIUser.Size = New System.Drawing.Size(217, 20)
        Me.TxtAPIUser.TabIndex = 0
        '
        'TxtAPIPw
        '
        Me.TxtAPIPw.Location = New System.Drawing.Point(104, 41)
        Me.TxtAPIPw.Name = "TxtAPIPw"
        Me.TxtAPIPw.Size = New System.Drawing.Size(217, 20)
        Me.TxtAPIPw.TabIndex = 1
        '
        'TxtGSPName
        '
        Me.TxtGSPName.Location = New System.Drawing.Point(531, 49)
        Me.TxtGSPName.Name = "TxtGSPName"
        Me.TxtGSPName.Size = New System.Drawing.Size(217, 20)
        Me.TxtGSPName.TabIndex = 3
        '
        'TxtASPUser
        '
        Me.TxtASPUser.Location = New System.Drawing.Point(478, 15)
        Me.TxtASPUser.Name = "TxtASPUser"
        Me.TxtASPUser.Size = New System.Drawing.Size(217, 20)
        Me.TxtASPUser.TabIndex = 2
        '
        'TxtASPpw
        '
        Me.TxtASPpw.Location = New System.Drawing.Point(478, 41)
        Me.TxtASPpw.Name = "TxtASPpw"
        Me.TxtASPpw.Size = New System.Drawing.Size(217, 20)
        Me.TxtASPpw.TabIndex = 3
        '
        'TxtAurl
        '
        Me.TxtAurl.Location = New System.Drawing.Point(117, 240)
        Me.TxtAurl.Name = "TxtAurl"
        Me.TxtAurl.Size = New System.Drawing.Size(581, 20)
        Me.TxtAurl.TabIndex = 5
        '
        'TxtBurl
        '
        Me.TxtBurl.Location = New System.Drawing.Point(117, 267)
        Me.TxtBurl.Name = "TxtBurl"
        Me.TxtBurl.Size = New System.Drawing.Size(581, 20)
        Me.TxtBurl.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(17, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Json Path"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(17, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Json File Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(393, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Company GST No"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(29, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "API User"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Password"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(398, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "GSP Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(361, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "ASP User"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(361, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Password"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 243)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Auth URL"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(17, 270)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Base URL"
        '
        'BtnNo
        '
        Me.BtnNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNo.Location = New System.Drawing.Point(572, 43)
        Me.BtnNo.Name = "BtnNo"
        Me.BtnNo.Size = New System.Drawing.Size(82, 30)
        Me.BtnNo.TabIndex = 1
        Me.BtnNo.Text = "&No"
        Me.BtnNo.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TxtASPpw)
        Me.Panel1.Controls.Add(Me.TxtASPUser)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TxtAPIPw)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TxtAPIUser)
        Me.Panel1.Location = New System.Drawing.Point(12, 152)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(715, 77)
        Me.Panel1.TabIndex = 0
        '
        'TxtIRNPath
        '
        Me.TxtIRNPath.Location = New System.Drawing.Point(117, 309)
        Me.TxtIRNPath.Name = "TxtIRNPath"
        Me.TxtIRNPath.Size = New System.Drawing.Size(247, 20)
        Me.TxtIRNPath.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(17, 312)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "IRN File Path"
        '
        'TxtIRN
        '
        Me.TxtIRN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIRN.Location = New System.Drawing.Point(155, 74)
        Me.TxtIRN.Name = "TxtIRN"
        Me.TxtIRN.Size = New System.Drawing.Size(217, 26)
        Me.TxtIRN.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(17, 78)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(125, 20)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "IRN File Name"
        '
        'TxtQR
        '
        Me.TxtQR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtQR.Location = New System.Drawing.Point(155, 107)
        Me.TxtQR.Name = "TxtQR"
        Me.TxtQR.Size = New System.Drawing.Size(217, 26)
        Me.TxtQR.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Maroon
        Me.Label13.Location = New System.Drawing.Point(16, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 20)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "QR File Name"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TxtDocDt)
        Me.Panel2.Controls.Add(Me.TxtDocNo)
        Me.Panel2.Controls.Add(Me.TxtQR)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.TxtJsonPath)
        Me.Panel2.Controls.Add(Me.TxtIRN)
        Me.Panel2.Controls.Add(Me.TxtJSON)
        Me.Panel2.Controls.Add(Me.TxtIRNPath)
        Me.Panel2.Controls.Add(Me.TxtGstNo)
        Me.Panel2.Controls.Add(Me.TxtGSPName)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.TxtAurl)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.TxtBurl)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(12, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(51, 42)
        Me.Panel2.TabIndex = 0
        Me.Panel2.Visible = False
        '
        'TxtDocDt
        '
        Me.TxtDocDt.Location = New System.Drawing.Point(533, 113)
        Me.TxtDocDt.Name = "TxtDocDt"
        Me.TxtDocDt.Size = New System.Drawing.Size(215, 20)
        Me.TxtDocDt.TabIndex = 15
        '
        'TxtDocNo
        '
        Me.TxtDocNo.Location = New System.Drawing.Point(532, 83)
        Me.TxtDocNo.Name = "TxtDocNo"
        Me.TxtDocNo.Size = New System.Drawing.Size(215, 20)
        Me.TxtDocNo.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(398, 116)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Doc Date"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(398, 87)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Doc No"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(37, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(398, 25)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Are you sure to upload this Invoice ?"
        '
        'PBQrImage
        '
        Me.PBQrImage.Location = New System.Drawing.Point(42, 86)
        Me.PBQrImage.Name = "PBQrImage"
        Me.PBQrImage.Size = New System.Drawing.Size(189, 172)
        Me.PBQrImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PBQrImage.TabIndex = 17
        Me.PBQrImage.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'BtnSave
        '
        Me.BtnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSave.Location = New System.Drawing.Point(248, 200)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(158, 61)
        Me.BtnSave.TabIndex = 18
        Me.BtnSave.Text = "Save Qr Code"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(667, 279)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.PBQrImage)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.BtnNo)
        Me.Controls.Add(Me.BtnYes)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upload Invoice                                                                      Sample Software Limited"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PBQrImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnYes As System.Windows.Forms.Button
    Friend WithEvents TxtJsonPath As System.Windows.Forms.TextBox
    Friend WithEvents TxtJSON As System.Windows.Forms.TextBox
    Friend WithEvents TxtGstNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtAPIUser As System.Windows.Forms.TextBox
    Friend WithEvents TxtAPIPw As System.Windows.Forms.TextBox
    Friend WithEvents TxtGSPName As System.Windows.Forms.TextBox
    Friend WithEvents TxtASPUser As System.Windows.Forms.TextBox
    Friend WithEvents TxtASPpw As System.Windows.Forms.TextBox
    Friend WithEvents TxtAurl As System.Windows.Forms.TextBox
    Friend WithEvents TxtBurl As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BtnNo As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtIRNPath As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtIRN As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtQR As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtDocDt As System.Windows.Forms.TextBox
    Friend WithEvents TxtDocNo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PBQrImage As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnSave As System.Windows.Forms.Button

End Class
