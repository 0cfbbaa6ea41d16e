<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Class ReportEInvRegister

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DAL1 As NextComponents.DatabaseObjects.DAL = New NextComponents.DatabaseObjects.DAL
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportEInvRegister))
        Dim DAL2 As NextComponents.DatabaseObjects.DAL = New NextComponents.DatabaseObjects.DAL
        Me.pnlCustomer = New System.Windows.Forms.Panel
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.txtCustomer = New NextComponents.FormControls.DBTextBoxMultiKey
        Me.pnlSaleInv = New System.Windows.Forms.Panel
        Me.lblInvoice = New System.Windows.Forms.Label
        Me.txtInvoice = New NextComponents.FormControls.DBTextBoxMultiKey
        '
        'pnlCustomer
        '
        Me.pnlCustomer.Controls.Add(Me.lblCustomer)
        Me.pnlCustomer.Controls.Add(Me.txtCustomer)
        Me.pnlCustomer.Location = New System.Drawing.Point(60, 4)
        Me.pnlCustomer.Name = "pnlCustomer"
        Me.pnlCustomer.Size = New System.Drawing.Size(426, 33)
        Me.pnlCustomer.TabIndex = 9
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer.Location = New System.Drawing.Point(3, 6)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(68, 16)
        Me.lblCustomer.TabIndex = 0
        Me.lblCustomer.Text = "Customer"
        '
        'txtCustomer
        '
        Me.txtCustomer.BackColor = System.Drawing.Color.Ivory
        Me.txtCustomer.ButtonFont = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Italic)
        Me.txtCustomer.ButtonImage = CType(resources.GetObject("txtCustomer.ButtonImage"), System.Drawing.Image)
        Me.txtCustomer.CallMasterForm = False
        Me.txtCustomer.CharacterCasing = NextComponents.FormControls.WaterTextBox.CCase.Normal
        Me.txtCustomer.ComboStyle = True
        Me.txtCustomer.DAL = DAL1
        Me.txtCustomer.FocusBackColor = System.Drawing.Color.Black
        Me.txtCustomer.FocusForeColor = System.Drawing.Color.White
        Me.txtCustomer.ForeColor = System.Drawing.Color.Black
        Me.txtCustomer.GetHelp = False
        Me.txtCustomer.Location = New System.Drawing.Point(101, 2)
        Me.txtCustomer.MultySelectedColumn2 = ""
        Me.txtCustomer.MultySelectedIDs = ""
        Me.txtCustomer.MultySelectedIDsKey = ""
        Me.txtCustomer.MultySelection = True
        Me.txtCustomer.MustField = False
        Me.txtCustomer.MustFieldCaption = "Must-Field Caption"
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.NormalBackColor = System.Drawing.Color.Ivory
        Me.txtCustomer.NormalForeColor = System.Drawing.Color.Black
        Me.txtCustomer.PassExtraTabKey = True
        Me.txtCustomer.ReadOnly = True
        Me.txtCustomer.SelectAllRows = False
        Me.txtCustomer.ShowButton = True
        Me.txtCustomer.ShowMasterButton = False
        Me.txtCustomer.Size = New System.Drawing.Size(303, 25)
        Me.txtCustomer.TabIndex = 1
        Me.txtCustomer.ValidationType = NextComponents.ValidateType.Text
        Me.txtCustomer.WaterColor = System.Drawing.Color.LightGray
        Me.txtCustomer.WaterText = "Water Text"
        Me.txtCustomer.WaterTextNeeded = False
        '
        'pnlSaleInv
        '
        Me.pnlSaleInv.Controls.Add(Me.lblInvoice)
        Me.pnlSaleInv.Controls.Add(Me.txtInvoice)
        Me.pnlSaleInv.Location = New System.Drawing.Point(60, 41)
        Me.pnlSaleInv.Name = "pnlSaleInv"
        Me.pnlSaleInv.Size = New System.Drawing.Size(426, 33)
        Me.pnlSaleInv.TabIndex = 10
        '
        'lblInvoice
        '
        Me.lblInvoice.AutoSize = True
        Me.lblInvoice.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoice.Location = New System.Drawing.Point(3, 6)
        Me.lblInvoice.Name = "lblInvoice"
        Me.lblInvoice.Size = New System.Drawing.Size(87, 16)
        Me.lblInvoice.TabIndex = 0
        Me.lblInvoice.Text = "Sale Invoice"
        '
        'txtInvoice
        '
        Me.txtInvoice.BackColor = System.Drawing.Color.Ivory
        Me.txtInvoice.ButtonFont = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Italic)
        Me.txtInvoice.ButtonImage = CType(resources.GetObject("txtInvoice.ButtonImage"), System.Drawing.Image)
        Me.txtInvoice.CallMasterForm = False
        Me.txtInvoice.CharacterCasing = NextComponents.FormControls.WaterTextBox.CCase.Normal
        Me.txtInvoice.ComboStyle = True
        Me.txtInvoice.DAL = DAL2
        Me.txtInvoice.FocusBackColor = System.Drawing.Color.Black
        Me.txtInvoice.FocusForeColor = System.Drawing.Color.White
        Me.txtInvoice.ForeColor = System.Drawing.Color.Black
        Me.txtInvoice.GetHelp = False
        Me.txtInvoice.Location = New System.Drawing.Point(101, 2)
        Me.txtInvoice.MultySelectedColumn2 = ""
        Me.txtInvoice.MultySelectedIDs = ""
        Me.txtInvoice.MultySelectedIDsKey = ""
        Me.txtInvoice.MultySelection = True
        Me.txtInvoice.MustField = False
        Me.txtInvoice.MustFieldCaption = "Must-Field Caption"
        Me.txtInvoice.Name = "txtInvoice"
        Me.txtInvoice.NormalBackColor = System.Drawing.Color.Ivory
        Me.txtInvoice.NormalForeColor = System.Drawing.Color.Black
        Me.txtInvoice.PassExtraTabKey = True
        Me.txtInvoice.ReadOnly = True
        Me.txtInvoice.SelectAllRows = False
        Me.txtInvoice.ShowButton = True
        Me.txtInvoice.ShowMasterButton = False
        Me.txtInvoice.Size = New System.Drawing.Size(303, 25)
        Me.txtInvoice.TabIndex = 1
        Me.txtInvoice.ValidationType = NextComponents.ValidateType.Text
        Me.txtInvoice.WaterColor = System.Drawing.Color.LightGray
        Me.txtInvoice.WaterText = "Water Text"
        Me.txtInvoice.WaterTextNeeded = False

    End Sub
    Friend WithEvents pnlSaleInv As System.Windows.Forms.Panel
    Private WithEvents lblInvoice As System.Windows.Forms.Label
    Friend WithEvents txtInvoice As NextComponents.FormControls.DBTextBoxMultiKey
    Friend WithEvents pnlCustomer As System.Windows.Forms.Panel
    Private WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents txtCustomer As NextComponents.FormControls.DBTextBoxMultiKey
End Class
