Partial Class frmCosts
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCosts))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.picBoxHELP = New System.Windows.Forms.PictureBox
        Me.lblWeddingDate = New System.Windows.Forms.Label
        Me.lblBrideGroom = New System.Windows.Forms.Label
        Me.btnMainMenu2 = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnReports = New System.Windows.Forms.Button
        Me.btnMainMenu = New System.Windows.Forms.Button
        Me.btnAddPay = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnEdi = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.cboSupplier = New System.Windows.Forms.ComboBox
        Me.txtRemainingBy = New System.Windows.Forms.TextBox
        Me.txtPaidBy = New System.Windows.Forms.TextBox
        Me.btnSaveCosts = New System.Windows.Forms.Button
        Me.btnBack2 = New System.Windows.Forms.Button
        Me.btnSaveAdd = New System.Windows.Forms.Button
        Me.btnBack3 = New System.Windows.Forms.Button
        Me.txtBy1 = New System.Windows.Forms.TextBox
        Me.txtBy2 = New System.Windows.Forms.TextBox
        Me.txtBy4 = New System.Windows.Forms.TextBox
        Me.txtBy3 = New System.Windows.Forms.TextBox
        Me.pnlReports = New System.Windows.Forms.Panel
        Me.radAllCosts = New System.Windows.Forms.RadioButton
        Me.radDeposits = New System.Windows.Forms.RadioButton
        Me.radRemainingBalances = New System.Windows.Forms.RadioButton
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlCosts = New System.Windows.Forms.Panel
        Me.btnBack4 = New System.Windows.Forms.Button
        Me.lblTotalCosts = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.pnlCostMnt = New System.Windows.Forms.Panel
        Me.chkRemainingDue = New System.Windows.Forms.CheckBox
        Me.chkDepositDue = New System.Windows.Forms.CheckBox
        Me.chkBalPayBG = New System.Windows.Forms.CheckBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.chkDepPayBG = New System.Windows.Forms.CheckBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.datRemainingDue = New System.Windows.Forms.DateTimePicker
        Me.txtRemainingVal = New System.Windows.Forms.MaskedTextBox
        Me.txtDepositVal = New System.Windows.Forms.MaskedTextBox
        Me.txtTotCost = New System.Windows.Forms.MaskedTextBox
        Me.datRemainingPaid = New System.Windows.Forms.DateTimePicker
        Me.chkRemainingPaid = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.datDepositDue = New System.Windows.Forms.DateTimePicker
        Me.datPaid = New System.Windows.Forms.DateTimePicker
        Me.chkDepositPaid = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.pnlAdditionalPayments = New System.Windows.Forms.Panel
        Me.chkAddPay4BG = New System.Windows.Forms.CheckBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.chkAddPay2BG = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.chkAddPay3BG = New System.Windows.Forms.CheckBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.chkAddPay1BG = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtValue4 = New System.Windows.Forms.MaskedTextBox
        Me.datDue4 = New System.Windows.Forms.DateTimePicker
        Me.datPaid4 = New System.Windows.Forms.DateTimePicker
        Me.chkPaid4 = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtValue3 = New System.Windows.Forms.MaskedTextBox
        Me.datDue3 = New System.Windows.Forms.DateTimePicker
        Me.datPaid3 = New System.Windows.Forms.DateTimePicker
        Me.chkPaid3 = New System.Windows.Forms.CheckBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtValue2 = New System.Windows.Forms.MaskedTextBox
        Me.datDue2 = New System.Windows.Forms.DateTimePicker
        Me.datPaid2 = New System.Windows.Forms.DateTimePicker
        Me.chkPaid2 = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtValue1 = New System.Windows.Forms.MaskedTextBox
        Me.datDue1 = New System.Windows.Forms.DateTimePicker
        Me.datPaid1 = New System.Windows.Forms.DateTimePicker
        Me.chkPaid1 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblSupNam = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.chkDue4 = New System.Windows.Forms.CheckBox
        Me.chkDue3 = New System.Windows.Forms.CheckBox
        Me.chkDue2 = New System.Windows.Forms.CheckBox
        Me.chkDue1 = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoxHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlReports.SuspendLayout()
        Me.pnlCosts.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCostMnt.SuspendLayout()
        Me.pnlAdditionalPayments.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.picBoxHELP)
        Me.Panel1.Controls.Add(Me.lblWeddingDate)
        Me.Panel1.Controls.Add(Me.lblBrideGroom)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 80)
        Me.Panel1.TabIndex = 26
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo_with_words
        Me.PictureBox1.Location = New System.Drawing.Point(3, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(249, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'picBoxHELP
        '
        Me.picBoxHELP.Image = My.Resources.Resources.helpicon
        Me.picBoxHELP.Location = New System.Drawing.Point(926, 11)
        Me.picBoxHELP.Name = "picBoxHELP"
        Me.picBoxHELP.Size = New System.Drawing.Size(57, 60)
        Me.picBoxHELP.TabIndex = 0
        Me.picBoxHELP.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picBoxHELP, "Click here for help")
        '
        'lblWeddingDate
        '
        Me.lblWeddingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeddingDate.Location = New System.Drawing.Point(9, 40)
        Me.lblWeddingDate.Name = "lblWeddingDate"
        Me.lblWeddingDate.Size = New System.Drawing.Size(979, 35)
        Me.lblWeddingDate.TabIndex = 29
        Me.lblWeddingDate.Text = "lblWeddingDate"
        Me.lblWeddingDate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblBrideGroom
        '
        Me.lblBrideGroom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrideGroom.Location = New System.Drawing.Point(10, 4)
        Me.lblBrideGroom.Name = "lblBrideGroom"
        Me.lblBrideGroom.Size = New System.Drawing.Size(979, 35)
        Me.lblBrideGroom.TabIndex = 28
        Me.lblBrideGroom.Text = "lblBrideGroom"
        Me.lblBrideGroom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnMainMenu2
        '
        Me.btnMainMenu2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainMenu2.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu2.Name = "btnMainMenu2"
        Me.btnMainMenu2.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu2.TabIndex = 47
        Me.btnMainMenu2.TabStop = False
        Me.btnMainMenu2.Text = "Main Menu"
        Me.btnMainMenu2.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(658, 500)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(150, 50)
        Me.btnPrint.TabIndex = 48
        Me.btnPrint.TabStop = False
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(814, 500)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(150, 50)
        Me.btnBack.TabIndex = 49
        Me.btnBack.TabStop = False
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnReports
        '
        Me.btnReports.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReports.Location = New System.Drawing.Point(3, 30)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(200, 25)
        Me.btnReports.TabIndex = 55
        Me.btnReports.TabStop = False
        Me.btnReports.Text = "Reports"
        Me.btnReports.UseVisualStyleBackColor = True
        '
        'btnMainMenu
        '
        Me.btnMainMenu.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainMenu.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu.TabIndex = 54
        Me.btnMainMenu.TabStop = False
        Me.btnMainMenu.Text = "Main Menu"
        Me.btnMainMenu.UseVisualStyleBackColor = True
        '
        'btnAddPay
        '
        Me.btnAddPay.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPay.Location = New System.Drawing.Point(773, 84)
        Me.btnAddPay.Name = "btnAddPay"
        Me.btnAddPay.Size = New System.Drawing.Size(200, 25)
        Me.btnAddPay.TabIndex = 71
        Me.btnAddPay.TabStop = False
        Me.btnAddPay.Text = "Additional Payments"
        Me.btnAddPay.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Location = New System.Drawing.Point(773, 57)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(200, 25)
        Me.btnDel.TabIndex = 70
        Me.btnDel.TabStop = False
        Me.btnDel.Text = "Delete Cost"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnEdi
        '
        Me.btnEdi.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdi.Location = New System.Drawing.Point(773, 30)
        Me.btnEdi.Name = "btnEdi"
        Me.btnEdi.Size = New System.Drawing.Size(200, 25)
        Me.btnEdi.TabIndex = 69
        Me.btnEdi.TabStop = False
        Me.btnEdi.Text = "Edit Cost"
        Me.btnEdi.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(773, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(200, 25)
        Me.btnAdd.TabIndex = 68
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "Add Cost"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'cboSupplier
        '
        Me.cboSupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSupplier.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSupplier.FormattingEnabled = True
        Me.cboSupplier.Location = New System.Drawing.Point(456, 84)
        Me.cboSupplier.Name = "cboSupplier"
        Me.cboSupplier.Size = New System.Drawing.Size(440, 30)
        Me.cboSupplier.TabIndex = 1
        '
        'txtRemainingBy
        '
        Me.txtRemainingBy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemainingBy.Location = New System.Drawing.Point(456, 364)
        Me.txtRemainingBy.MaxLength = 100
        Me.txtRemainingBy.Name = "txtRemainingBy"
        Me.txtRemainingBy.Size = New System.Drawing.Size(301, 29)
        Me.txtRemainingBy.TabIndex = 9
        '
        'txtPaidBy
        '
        Me.txtPaidBy.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaidBy.Location = New System.Drawing.Point(456, 190)
        Me.txtPaidBy.MaxLength = 20
        Me.txtPaidBy.Name = "txtPaidBy"
        Me.txtPaidBy.Size = New System.Drawing.Size(301, 29)
        Me.txtPaidBy.TabIndex = 4
        '
        'btnSaveCosts
        '
        Me.btnSaveCosts.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveCosts.ForeColor = System.Drawing.Color.Purple
        Me.btnSaveCosts.Image = My.Resources.Resources._1save
        Me.btnSaveCosts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveCosts.Location = New System.Drawing.Point(657, 500)
        Me.btnSaveCosts.Name = "btnSaveCosts"
        Me.btnSaveCosts.Size = New System.Drawing.Size(150, 45)
        Me.btnSaveCosts.TabIndex = 57
        Me.btnSaveCosts.TabStop = False
        Me.btnSaveCosts.Text = "Save"
        Me.btnSaveCosts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveCosts.UseVisualStyleBackColor = True
        '
        'btnBack2
        '
        Me.btnBack2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack2.Location = New System.Drawing.Point(813, 500)
        Me.btnBack2.Name = "btnBack2"
        Me.btnBack2.Size = New System.Drawing.Size(150, 45)
        Me.btnBack2.TabIndex = 53
        Me.btnBack2.TabStop = False
        Me.btnBack2.Text = "Back"
        Me.btnBack2.UseVisualStyleBackColor = True
        '
        'btnSaveAdd
        '
        Me.btnSaveAdd.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveAdd.ForeColor = System.Drawing.Color.Purple
        Me.btnSaveAdd.Image = My.Resources.Resources._1save
        Me.btnSaveAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveAdd.Location = New System.Drawing.Point(657, 500)
        Me.btnSaveAdd.Name = "btnSaveAdd"
        Me.btnSaveAdd.Size = New System.Drawing.Size(150, 45)
        Me.btnSaveAdd.TabIndex = 57
        Me.btnSaveAdd.TabStop = False
        Me.btnSaveAdd.Text = "Save"
        Me.btnSaveAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveAdd.UseVisualStyleBackColor = True
        '
        'btnBack3
        '
        Me.btnBack3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack3.Location = New System.Drawing.Point(813, 500)
        Me.btnBack3.Name = "btnBack3"
        Me.btnBack3.Size = New System.Drawing.Size(150, 45)
        Me.btnBack3.TabIndex = 53
        Me.btnBack3.TabStop = False
        Me.btnBack3.Text = "Back"
        Me.btnBack3.UseVisualStyleBackColor = True
        '
        'txtBy1
        '
        Me.txtBy1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBy1.Location = New System.Drawing.Point(250, 188)
        Me.txtBy1.MaxLength = 20
        Me.txtBy1.Name = "txtBy1"
        Me.txtBy1.Size = New System.Drawing.Size(205, 26)
        Me.txtBy1.TabIndex = 101
        '
        'txtBy2
        '
        Me.txtBy2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBy2.Location = New System.Drawing.Point(737, 188)
        Me.txtBy2.MaxLength = 20
        Me.txtBy2.Name = "txtBy2"
        Me.txtBy2.Size = New System.Drawing.Size(205, 26)
        Me.txtBy2.TabIndex = 106
        '
        'txtBy4
        '
        Me.txtBy4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBy4.Location = New System.Drawing.Point(737, 360)
        Me.txtBy4.MaxLength = 20
        Me.txtBy4.Name = "txtBy4"
        Me.txtBy4.Size = New System.Drawing.Size(205, 26)
        Me.txtBy4.TabIndex = 116
        '
        'txtBy3
        '
        Me.txtBy3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBy3.Location = New System.Drawing.Point(250, 360)
        Me.txtBy3.MaxLength = 20
        Me.txtBy3.Name = "txtBy3"
        Me.txtBy3.Size = New System.Drawing.Size(205, 26)
        Me.txtBy3.TabIndex = 111
        '
        'pnlReports
        '
        Me.pnlReports.AutoSize = True
        Me.pnlReports.Controls.Add(Me.radAllCosts)
        Me.pnlReports.Controls.Add(Me.radDeposits)
        Me.pnlReports.Controls.Add(Me.radRemainingBalances)
        Me.pnlReports.Controls.Add(Me.Label8)
        Me.pnlReports.Controls.Add(Me.Label7)
        Me.pnlReports.Controls.Add(Me.Label5)
        Me.pnlReports.Controls.Add(Me.Label3)
        Me.pnlReports.Controls.Add(Me.btnBack)
        Me.pnlReports.Controls.Add(Me.btnPrint)
        Me.pnlReports.Controls.Add(Me.btnMainMenu2)
        Me.pnlReports.Location = New System.Drawing.Point(5, 90)
        Me.pnlReports.Name = "pnlReports"
        Me.pnlReports.Size = New System.Drawing.Size(973, 581)
        Me.pnlReports.TabIndex = 50
        Me.pnlReports.Visible = False
        '
        'radAllCosts
        '
        Me.radAllCosts.Checked = True
        Me.radAllCosts.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAllCosts.Location = New System.Drawing.Point(576, 127)
        Me.radAllCosts.Name = "radAllCosts"
        Me.radAllCosts.Size = New System.Drawing.Size(20, 20)
        Me.radAllCosts.TabIndex = 65
        Me.radAllCosts.TabStop = True
        Me.radAllCosts.UseVisualStyleBackColor = True
        '
        'radDeposits
        '
        Me.radDeposits.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDeposits.Location = New System.Drawing.Point(576, 163)
        Me.radDeposits.Name = "radDeposits"
        Me.radDeposits.Size = New System.Drawing.Size(20, 20)
        Me.radDeposits.TabIndex = 66
        Me.radDeposits.UseVisualStyleBackColor = True
        '
        'radRemainingBalances
        '
        Me.radRemainingBalances.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radRemainingBalances.Location = New System.Drawing.Point(576, 199)
        Me.radRemainingBalances.Name = "radRemainingBalances"
        Me.radRemainingBalances.Size = New System.Drawing.Size(20, 20)
        Me.radRemainingBalances.TabIndex = 67
        Me.radRemainingBalances.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(383, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(187, 27)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Deposits"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(383, 196)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(187, 27)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Remaining balances"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(383, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(187, 27)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "All costs"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(217, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(545, 73)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Cost Reports"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCosts
        '
        Me.pnlCosts.AutoSize = True
        Me.pnlCosts.BackColor = System.Drawing.Color.LavenderBlush
        Me.pnlCosts.Controls.Add(Me.btnBack4)
        Me.pnlCosts.Controls.Add(Me.lblTotalCosts)
        Me.pnlCosts.Controls.Add(Me.btnAddPay)
        Me.pnlCosts.Controls.Add(Me.btnDel)
        Me.pnlCosts.Controls.Add(Me.btnEdi)
        Me.pnlCosts.Controls.Add(Me.btnAdd)
        Me.pnlCosts.Controls.Add(Me.DataGridView1)
        Me.pnlCosts.Controls.Add(Me.btnReports)
        Me.pnlCosts.Controls.Add(Me.btnMainMenu)
        Me.pnlCosts.Controls.Add(Me.Label1)
        Me.pnlCosts.Location = New System.Drawing.Point(5, 90)
        Me.pnlCosts.Name = "pnlCosts"
        Me.pnlCosts.Size = New System.Drawing.Size(976, 581)
        Me.pnlCosts.TabIndex = 51
        '
        'btnBack4
        '
        Me.btnBack4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack4.Location = New System.Drawing.Point(809, 500)
        Me.btnBack4.Name = "btnBack4"
        Me.btnBack4.Size = New System.Drawing.Size(150, 50)
        Me.btnBack4.TabIndex = 73
        Me.btnBack4.Text = "Back"
        Me.btnBack4.UseVisualStyleBackColor = True
        '
        'lblTotalCosts
        '
        Me.lblTotalCosts.AutoSize = True
        Me.lblTotalCosts.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCosts.Location = New System.Drawing.Point(16, 499)
        Me.lblTotalCosts.Name = "lblTotalCosts"
        Me.lblTotalCosts.Size = New System.Drawing.Size(98, 18)
        Me.lblTotalCosts.TabIndex = 72
        Me.lblTotalCosts.Text = "lblTotalCosts"
        Me.lblTotalCosts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeight = 26
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Location = New System.Drawing.Point(19, 120)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(940, 366)
        Me.DataGridView1.TabIndex = 57
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(217, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(545, 73)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Costs"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCostMnt
        '
        Me.pnlCostMnt.AutoSize = True
        Me.pnlCostMnt.Controls.Add(Me.chkRemainingDue)
        Me.pnlCostMnt.Controls.Add(Me.chkDepositDue)
        Me.pnlCostMnt.Controls.Add(Me.chkBalPayBG)
        Me.pnlCostMnt.Controls.Add(Me.Label42)
        Me.pnlCostMnt.Controls.Add(Me.chkDepPayBG)
        Me.pnlCostMnt.Controls.Add(Me.Label41)
        Me.pnlCostMnt.Controls.Add(Me.datRemainingDue)
        Me.pnlCostMnt.Controls.Add(Me.txtRemainingVal)
        Me.pnlCostMnt.Controls.Add(Me.txtDepositVal)
        Me.pnlCostMnt.Controls.Add(Me.txtTotCost)
        Me.pnlCostMnt.Controls.Add(Me.datRemainingPaid)
        Me.pnlCostMnt.Controls.Add(Me.chkRemainingPaid)
        Me.pnlCostMnt.Controls.Add(Me.Label17)
        Me.pnlCostMnt.Controls.Add(Me.Label21)
        Me.pnlCostMnt.Controls.Add(Me.datDepositDue)
        Me.pnlCostMnt.Controls.Add(Me.datPaid)
        Me.pnlCostMnt.Controls.Add(Me.chkDepositPaid)
        Me.pnlCostMnt.Controls.Add(Me.Label10)
        Me.pnlCostMnt.Controls.Add(Me.Label6)
        Me.pnlCostMnt.Controls.Add(Me.Label19)
        Me.pnlCostMnt.Controls.Add(Me.cboSupplier)
        Me.pnlCostMnt.Controls.Add(Me.Label18)
        Me.pnlCostMnt.Controls.Add(Me.txtRemainingBy)
        Me.pnlCostMnt.Controls.Add(Me.Label9)
        Me.pnlCostMnt.Controls.Add(Me.Label11)
        Me.pnlCostMnt.Controls.Add(Me.txtPaidBy)
        Me.pnlCostMnt.Controls.Add(Me.Label20)
        Me.pnlCostMnt.Controls.Add(Me.Label22)
        Me.pnlCostMnt.Controls.Add(Me.Label23)
        Me.pnlCostMnt.Controls.Add(Me.btnSaveCosts)
        Me.pnlCostMnt.Controls.Add(Me.btnBack2)
        Me.pnlCostMnt.Controls.Add(Me.Label24)
        Me.pnlCostMnt.Location = New System.Drawing.Point(5, 90)
        Me.pnlCostMnt.Name = "pnlCostMnt"
        Me.pnlCostMnt.Size = New System.Drawing.Size(973, 581)
        Me.pnlCostMnt.TabIndex = 53
        '
        'chkRemainingDue
        '
        Me.chkRemainingDue.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemainingDue.Location = New System.Drawing.Point(418, 442)
        Me.chkRemainingDue.Name = "chkRemainingDue"
        Me.chkRemainingDue.Size = New System.Drawing.Size(32, 20)
        Me.chkRemainingDue.TabIndex = 130
        Me.chkRemainingDue.UseVisualStyleBackColor = True
        '
        'chkDepositDue
        '
        Me.chkDepositDue.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDepositDue.Location = New System.Drawing.Point(418, 263)
        Me.chkDepositDue.Name = "chkDepositDue"
        Me.chkDepositDue.Size = New System.Drawing.Size(32, 20)
        Me.chkDepositDue.TabIndex = 129
        Me.chkDepositDue.UseVisualStyleBackColor = True
        '
        'chkBalPayBG
        '
        Me.chkBalPayBG.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBalPayBG.Location = New System.Drawing.Point(418, 405)
        Me.chkBalPayBG.Name = "chkBalPayBG"
        Me.chkBalPayBG.Size = New System.Drawing.Size(32, 20)
        Me.chkBalPayBG.TabIndex = 127
        Me.chkBalPayBG.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(67, 403)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(315, 22)
        Me.Label42.TabIndex = 128
        Me.Label42.Text = "Balance paid for by Bride & Groom?"
        Me.Label42.UseMnemonic = False
        '
        'chkDepPayBG
        '
        Me.chkDepPayBG.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDepPayBG.Location = New System.Drawing.Point(418, 230)
        Me.chkDepPayBG.Name = "chkDepPayBG"
        Me.chkDepPayBG.Size = New System.Drawing.Size(32, 20)
        Me.chkDepPayBG.TabIndex = 125
        Me.chkDepPayBG.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(67, 228)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(313, 22)
        Me.Label41.TabIndex = 126
        Me.Label41.Text = "Deposit paid for by Bride & Groom?"
        Me.Label41.UseMnemonic = False
        '
        'datRemainingDue
        '
        Me.datRemainingDue.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datRemainingDue.CustomFormat = "dd/mm/yyyy"
        Me.datRemainingDue.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datRemainingDue.Location = New System.Drawing.Point(456, 434)
        Me.datRemainingDue.Name = "datRemainingDue"
        Me.datRemainingDue.Size = New System.Drawing.Size(250, 29)
        Me.datRemainingDue.TabIndex = 10
        Me.datRemainingDue.Visible = False
        '
        'txtRemainingVal
        '
        Me.txtRemainingVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemainingVal.Location = New System.Drawing.Point(456, 329)
        Me.txtRemainingVal.Name = "txtRemainingVal"
        Me.txtRemainingVal.Size = New System.Drawing.Size(205, 29)
        Me.txtRemainingVal.TabIndex = 8
        '
        'txtDepositVal
        '
        Me.txtDepositVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepositVal.Location = New System.Drawing.Point(456, 156)
        Me.txtDepositVal.Name = "txtDepositVal"
        Me.txtDepositVal.Size = New System.Drawing.Size(205, 29)
        Me.txtDepositVal.TabIndex = 3
        '
        'txtTotCost
        '
        Me.txtTotCost.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotCost.Location = New System.Drawing.Point(456, 122)
        Me.txtTotCost.Name = "txtTotCost"
        Me.txtTotCost.Size = New System.Drawing.Size(205, 29)
        Me.txtTotCost.TabIndex = 2
        '
        'datRemainingPaid
        '
        Me.datRemainingPaid.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datRemainingPaid.CustomFormat = "dd/mm/yyyy"
        Me.datRemainingPaid.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datRemainingPaid.Location = New System.Drawing.Point(456, 469)
        Me.datRemainingPaid.Name = "datRemainingPaid"
        Me.datRemainingPaid.Size = New System.Drawing.Size(250, 29)
        Me.datRemainingPaid.TabIndex = 12
        Me.datRemainingPaid.Visible = False
        '
        'chkRemainingPaid
        '
        Me.chkRemainingPaid.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRemainingPaid.Location = New System.Drawing.Point(418, 475)
        Me.chkRemainingPaid.Name = "chkRemainingPaid"
        Me.chkRemainingPaid.Size = New System.Drawing.Size(32, 20)
        Me.chkRemainingPaid.TabIndex = 11
        Me.chkRemainingPaid.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(67, 473)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(212, 22)
        Me.Label17.TabIndex = 94
        Me.Label17.Text = "Remaining balance paid"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(67, 438)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(250, 22)
        Me.Label21.TabIndex = 93
        Me.Label21.Text = "Remaining balance due date"
        '
        'datDepositDue
        '
        Me.datDepositDue.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDepositDue.CustomFormat = "dd/mm/yyyy"
        Me.datDepositDue.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDepositDue.Location = New System.Drawing.Point(456, 259)
        Me.datDepositDue.Name = "datDepositDue"
        Me.datDepositDue.Size = New System.Drawing.Size(250, 29)
        Me.datDepositDue.TabIndex = 5
        Me.datDepositDue.Visible = False
        '
        'datPaid
        '
        Me.datPaid.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid.CustomFormat = "dd/mm/yyyy"
        Me.datPaid.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid.Location = New System.Drawing.Point(456, 294)
        Me.datPaid.Name = "datPaid"
        Me.datPaid.Size = New System.Drawing.Size(250, 29)
        Me.datPaid.TabIndex = 7
        Me.datPaid.Visible = False
        '
        'chkDepositPaid
        '
        Me.chkDepositPaid.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDepositPaid.Location = New System.Drawing.Point(418, 300)
        Me.chkDepositPaid.Name = "chkDepositPaid"
        Me.chkDepositPaid.Size = New System.Drawing.Size(32, 20)
        Me.chkDepositPaid.TabIndex = 6
        Me.chkDepositPaid.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(67, 298)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 22)
        Me.Label10.TabIndex = 89
        Me.Label10.Text = "Deposit paid"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(67, 263)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(155, 22)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "Deposit due date"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(67, 92)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 22)
        Me.Label19.TabIndex = 78
        Me.Label19.Text = "Supplier name"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(67, 368)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(326, 22)
        Me.Label18.TabIndex = 74
        Me.Label18.Text = "Remaining balance paid/to be paid by"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(67, 333)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(220, 22)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Remaining balance value"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(67, 194)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(231, 22)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "Deposit paid/to be paid by"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(67, 160)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(125, 22)
        Me.Label20.TabIndex = 64
        Me.Label20.Text = "Deposit value"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(67, 126)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(93, 22)
        Me.Label22.TabIndex = 60
        Me.Label22.Text = "Total cost"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(19, 517)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(633, 25)
        Me.Label23.TabIndex = 58
        Me.Label23.Text = "To enter a date, please tick the box to display the calendar"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(131, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(717, 53)
        Me.Label24.TabIndex = 50
        Me.Label24.Text = "Cost Information"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAdditionalPayments
        '
        Me.pnlAdditionalPayments.AutoSize = True
        Me.pnlAdditionalPayments.Controls.Add(Me.chkAddPay4BG)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label40)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkAddPay2BG)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label39)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkAddPay3BG)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label38)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkAddPay1BG)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label2)
        Me.pnlAdditionalPayments.Controls.Add(Me.txtValue4)
        Me.pnlAdditionalPayments.Controls.Add(Me.datDue4)
        Me.pnlAdditionalPayments.Controls.Add(Me.datPaid4)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkPaid4)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label28)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label29)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label30)
        Me.pnlAdditionalPayments.Controls.Add(Me.txtBy4)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label31)
        Me.pnlAdditionalPayments.Controls.Add(Me.txtValue3)
        Me.pnlAdditionalPayments.Controls.Add(Me.datDue3)
        Me.pnlAdditionalPayments.Controls.Add(Me.datPaid3)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkPaid3)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label32)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label33)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label34)
        Me.pnlAdditionalPayments.Controls.Add(Me.txtBy3)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label37)
        Me.pnlAdditionalPayments.Controls.Add(Me.txtValue2)
        Me.pnlAdditionalPayments.Controls.Add(Me.datDue2)
        Me.pnlAdditionalPayments.Controls.Add(Me.datPaid2)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkPaid2)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label16)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label25)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label26)
        Me.pnlAdditionalPayments.Controls.Add(Me.txtBy2)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label27)
        Me.pnlAdditionalPayments.Controls.Add(Me.txtValue1)
        Me.pnlAdditionalPayments.Controls.Add(Me.datDue1)
        Me.pnlAdditionalPayments.Controls.Add(Me.datPaid1)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkPaid1)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label13)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label14)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label15)
        Me.pnlAdditionalPayments.Controls.Add(Me.txtBy1)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label12)
        Me.pnlAdditionalPayments.Controls.Add(Me.lblSupNam)
        Me.pnlAdditionalPayments.Controls.Add(Me.btnSaveAdd)
        Me.pnlAdditionalPayments.Controls.Add(Me.btnBack3)
        Me.pnlAdditionalPayments.Controls.Add(Me.Label36)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkDue4)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkDue3)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkDue2)
        Me.pnlAdditionalPayments.Controls.Add(Me.chkDue1)
        Me.pnlAdditionalPayments.Location = New System.Drawing.Point(5, 90)
        Me.pnlAdditionalPayments.Name = "pnlAdditionalPayments"
        Me.pnlAdditionalPayments.Size = New System.Drawing.Size(973, 581)
        Me.pnlAdditionalPayments.TabIndex = 54
        '
        'chkAddPay4BG
        '
        Me.chkAddPay4BG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddPay4BG.Location = New System.Drawing.Point(713, 444)
        Me.chkAddPay4BG.Name = "chkAddPay4BG"
        Me.chkAddPay4BG.Size = New System.Drawing.Size(32, 20)
        Me.chkAddPay4BG.TabIndex = 120
        Me.chkAddPay4BG.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(499, 445)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(201, 18)
        Me.Label40.TabIndex = 130
        Me.Label40.Text = "Paid for by Bride & Groom?"
        Me.Label40.UseMnemonic = False
        '
        'chkAddPay2BG
        '
        Me.chkAddPay2BG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddPay2BG.Location = New System.Drawing.Point(713, 273)
        Me.chkAddPay2BG.Name = "chkAddPay2BG"
        Me.chkAddPay2BG.Size = New System.Drawing.Size(32, 20)
        Me.chkAddPay2BG.TabIndex = 110
        Me.chkAddPay2BG.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(499, 274)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(201, 18)
        Me.Label39.TabIndex = 128
        Me.Label39.Text = "Paid for by Bride & Groom?"
        Me.Label39.UseMnemonic = False
        '
        'chkAddPay3BG
        '
        Me.chkAddPay3BG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddPay3BG.Location = New System.Drawing.Point(226, 444)
        Me.chkAddPay3BG.Name = "chkAddPay3BG"
        Me.chkAddPay3BG.Size = New System.Drawing.Size(32, 20)
        Me.chkAddPay3BG.TabIndex = 115
        Me.chkAddPay3BG.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(12, 445)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(201, 18)
        Me.Label38.TabIndex = 126
        Me.Label38.Text = "Paid for by Bride & Groom?"
        Me.Label38.UseMnemonic = False
        '
        'chkAddPay1BG
        '
        Me.chkAddPay1BG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAddPay1BG.Location = New System.Drawing.Point(226, 273)
        Me.chkAddPay1BG.Name = "chkAddPay1BG"
        Me.chkAddPay1BG.Size = New System.Drawing.Size(32, 20)
        Me.chkAddPay1BG.TabIndex = 105
        Me.chkAddPay1BG.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 274)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(201, 18)
        Me.Label2.TabIndex = 124
        Me.Label2.Text = "Paid for by Bride & Groom?"
        Me.Label2.UseMnemonic = False
        '
        'txtValue4
        '
        Me.txtValue4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue4.Location = New System.Drawing.Point(737, 333)
        Me.txtValue4.Name = "txtValue4"
        Me.txtValue4.Size = New System.Drawing.Size(205, 26)
        Me.txtValue4.TabIndex = 115
        '
        'datDue4
        '
        Me.datDue4.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDue4.CustomFormat = "dd/mm/yyyy"
        Me.datDue4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDue4.Location = New System.Drawing.Point(737, 387)
        Me.datDue4.Name = "datDue4"
        Me.datDue4.Size = New System.Drawing.Size(205, 26)
        Me.datDue4.TabIndex = 117
        Me.datDue4.Visible = False
        '
        'datPaid4
        '
        Me.datPaid4.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid4.CustomFormat = "dd/mm/yyyy"
        Me.datPaid4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid4.Location = New System.Drawing.Point(737, 414)
        Me.datPaid4.Name = "datPaid4"
        Me.datPaid4.Size = New System.Drawing.Size(205, 26)
        Me.datPaid4.TabIndex = 119
        Me.datPaid4.Visible = False
        '
        'chkPaid4
        '
        Me.chkPaid4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPaid4.Location = New System.Drawing.Point(713, 420)
        Me.chkPaid4.Name = "chkPaid4"
        Me.chkPaid4.Size = New System.Drawing.Size(32, 20)
        Me.chkPaid4.TabIndex = 118
        Me.chkPaid4.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(499, 422)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(136, 18)
        Me.Label28.TabIndex = 123
        Me.Label28.Text = "4th additional paid"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(499, 395)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(166, 18)
        Me.Label29.TabIndex = 122
        Me.Label29.Text = "4th additional due date"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(499, 368)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(230, 18)
        Me.Label30.TabIndex = 120
        Me.Label30.Text = "4th additional paid/to be paid by"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(499, 341)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(204, 18)
        Me.Label31.TabIndex = 119
        Me.Label31.Text = "4th additional payment value"
        '
        'txtValue3
        '
        Me.txtValue3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue3.Location = New System.Drawing.Point(250, 333)
        Me.txtValue3.Name = "txtValue3"
        Me.txtValue3.Size = New System.Drawing.Size(205, 26)
        Me.txtValue3.TabIndex = 110
        '
        'datDue3
        '
        Me.datDue3.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDue3.CustomFormat = "dd/mm/yyyy"
        Me.datDue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDue3.Location = New System.Drawing.Point(250, 387)
        Me.datDue3.Name = "datDue3"
        Me.datDue3.Size = New System.Drawing.Size(205, 26)
        Me.datDue3.TabIndex = 112
        Me.datDue3.Visible = False
        '
        'datPaid3
        '
        Me.datPaid3.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid3.CustomFormat = "dd/mm/yyyy"
        Me.datPaid3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid3.Location = New System.Drawing.Point(250, 414)
        Me.datPaid3.Name = "datPaid3"
        Me.datPaid3.Size = New System.Drawing.Size(205, 26)
        Me.datPaid3.TabIndex = 114
        Me.datPaid3.Visible = False
        '
        'chkPaid3
        '
        Me.chkPaid3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPaid3.Location = New System.Drawing.Point(226, 420)
        Me.chkPaid3.Name = "chkPaid3"
        Me.chkPaid3.Size = New System.Drawing.Size(32, 20)
        Me.chkPaid3.TabIndex = 113
        Me.chkPaid3.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(12, 422)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(138, 18)
        Me.Label32.TabIndex = 114
        Me.Label32.Text = "3rd additional paid"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(12, 395)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(168, 18)
        Me.Label33.TabIndex = 113
        Me.Label33.Text = "3rd additional due date"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(12, 368)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(232, 18)
        Me.Label34.TabIndex = 111
        Me.Label34.Text = "3rd additional paid/to be paid by"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(12, 341)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(206, 18)
        Me.Label37.TabIndex = 110
        Me.Label37.Text = "3rd additional payment value"
        '
        'txtValue2
        '
        Me.txtValue2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue2.Location = New System.Drawing.Point(737, 161)
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.Size = New System.Drawing.Size(205, 26)
        Me.txtValue2.TabIndex = 105
        '
        'datDue2
        '
        Me.datDue2.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDue2.CustomFormat = "dd/mm/yyyy"
        Me.datDue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDue2.Location = New System.Drawing.Point(737, 215)
        Me.datDue2.Name = "datDue2"
        Me.datDue2.Size = New System.Drawing.Size(205, 26)
        Me.datDue2.TabIndex = 107
        Me.datDue2.Visible = False
        '
        'datPaid2
        '
        Me.datPaid2.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid2.CustomFormat = "dd/mm/yyyy"
        Me.datPaid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid2.Location = New System.Drawing.Point(737, 242)
        Me.datPaid2.Name = "datPaid2"
        Me.datPaid2.Size = New System.Drawing.Size(205, 26)
        Me.datPaid2.TabIndex = 109
        Me.datPaid2.Visible = False
        '
        'chkPaid2
        '
        Me.chkPaid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPaid2.Location = New System.Drawing.Point(713, 248)
        Me.chkPaid2.Name = "chkPaid2"
        Me.chkPaid2.Size = New System.Drawing.Size(32, 20)
        Me.chkPaid2.TabIndex = 108
        Me.chkPaid2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(499, 250)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(141, 18)
        Me.Label16.TabIndex = 105
        Me.Label16.Text = "2nd additional paid"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(499, 223)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(171, 18)
        Me.Label25.TabIndex = 104
        Me.Label25.Text = "2nd additional due date"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(499, 196)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(235, 18)
        Me.Label26.TabIndex = 102
        Me.Label26.Text = "2nd additional paid/to be paid by"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(499, 169)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(209, 18)
        Me.Label27.TabIndex = 101
        Me.Label27.Text = "2nd additional payment value"
        '
        'txtValue1
        '
        Me.txtValue1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue1.Location = New System.Drawing.Point(250, 161)
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.Size = New System.Drawing.Size(205, 26)
        Me.txtValue1.TabIndex = 100
        '
        'datDue1
        '
        Me.datDue1.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDue1.CustomFormat = "dd/mm/yyyy"
        Me.datDue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDue1.Location = New System.Drawing.Point(250, 215)
        Me.datDue1.Name = "datDue1"
        Me.datDue1.Size = New System.Drawing.Size(205, 26)
        Me.datDue1.TabIndex = 102
        Me.datDue1.Visible = False
        '
        'datPaid1
        '
        Me.datPaid1.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid1.CustomFormat = "dd/mm/yyyy"
        Me.datPaid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaid1.Location = New System.Drawing.Point(250, 242)
        Me.datPaid1.Name = "datPaid1"
        Me.datPaid1.Size = New System.Drawing.Size(205, 26)
        Me.datPaid1.TabIndex = 104
        Me.datPaid1.Visible = False
        '
        'chkPaid1
        '
        Me.chkPaid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPaid1.Location = New System.Drawing.Point(226, 248)
        Me.chkPaid1.Name = "chkPaid1"
        Me.chkPaid1.Size = New System.Drawing.Size(32, 20)
        Me.chkPaid1.TabIndex = 103
        Me.chkPaid1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 250)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(136, 18)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "1st additional paid"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 223)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(166, 18)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "1st additional due date"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 196)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(230, 18)
        Me.Label15.TabIndex = 93
        Me.Label15.Text = "1st additional paid/to be paid by"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 169)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(204, 18)
        Me.Label12.TabIndex = 60
        Me.Label12.Text = "1st additional payment value"
        '
        'lblSupNam
        '
        Me.lblSupNam.AutoSize = True
        Me.lblSupNam.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupNam.Location = New System.Drawing.Point(436, 94)
        Me.lblSupNam.Name = "lblSupNam"
        Me.lblSupNam.Size = New System.Drawing.Size(107, 24)
        Me.lblSupNam.TabIndex = 59
        Me.lblSupNam.Text = "lblSupNam"
        Me.lblSupNam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(131, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(717, 73)
        Me.Label36.TabIndex = 50
        Me.Label36.Text = "Additional Payments"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDue4
        '
        Me.chkDue4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDue4.Location = New System.Drawing.Point(713, 392)
        Me.chkDue4.Name = "chkDue4"
        Me.chkDue4.Size = New System.Drawing.Size(32, 20)
        Me.chkDue4.TabIndex = 134
        Me.chkDue4.UseVisualStyleBackColor = True
        '
        'chkDue3
        '
        Me.chkDue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDue3.Location = New System.Drawing.Point(226, 392)
        Me.chkDue3.Name = "chkDue3"
        Me.chkDue3.Size = New System.Drawing.Size(32, 20)
        Me.chkDue3.TabIndex = 133
        Me.chkDue3.UseVisualStyleBackColor = True
        '
        'chkDue2
        '
        Me.chkDue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDue2.Location = New System.Drawing.Point(713, 220)
        Me.chkDue2.Name = "chkDue2"
        Me.chkDue2.Size = New System.Drawing.Size(32, 20)
        Me.chkDue2.TabIndex = 132
        Me.chkDue2.UseVisualStyleBackColor = True
        '
        'chkDue1
        '
        Me.chkDue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDue1.Location = New System.Drawing.Point(226, 220)
        Me.chkDue1.Name = "chkDue1"
        Me.chkDue1.Size = New System.Drawing.Size(32, 20)
        Me.chkDue1.TabIndex = 131
        Me.chkDue1.UseVisualStyleBackColor = True
        '
        'frmCosts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LavenderBlush
        Me.ClientSize = New System.Drawing.Size(813, 593)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlCostMnt)
        Me.Controls.Add(Me.pnlCosts)
        Me.Controls.Add(Me.pnlReports)
        Me.Controls.Add(Me.pnlAdditionalPayments)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCosts"
        Me.Text = "PrireVel Wedding Planner - Costs"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoxHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlReports.ResumeLayout(False)
        Me.pnlCosts.ResumeLayout(False)
        Me.pnlCosts.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCostMnt.ResumeLayout(False)
        Me.pnlCostMnt.PerformLayout()
        Me.pnlAdditionalPayments.ResumeLayout(False)
        Me.pnlAdditionalPayments.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxHELP As System.Windows.Forms.PictureBox
    Friend WithEvents pnlReports As System.Windows.Forms.Panel
    Friend WithEvents btnMainMenu2 As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents radAllCosts As System.Windows.Forms.RadioButton
    Friend WithEvents radDeposits As System.Windows.Forms.RadioButton
    Friend WithEvents radRemainingBalances As System.Windows.Forms.RadioButton
    Friend WithEvents pnlCosts As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lblWeddingDate As System.Windows.Forms.Label
    Friend WithEvents lblBrideGroom As System.Windows.Forms.Label
    Friend WithEvents btnAddPay As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnEdi As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents pnlCostMnt As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRemainingBy As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPaidBy As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnSaveCosts As System.Windows.Forms.Button
    Friend WithEvents btnBack2 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents pnlAdditionalPayments As System.Windows.Forms.Panel
    Friend WithEvents btnSaveAdd As System.Windows.Forms.Button
    Friend WithEvents btnBack3 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents datPaid As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDepositPaid As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents datRemainingPaid As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkRemainingPaid As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents datDepositDue As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtTotCost As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtRemainingVal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDepositVal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblTotalCosts As System.Windows.Forms.Label
    Friend WithEvents datRemainingDue As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSupNam As System.Windows.Forms.Label
    Friend WithEvents txtValue1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents datDue1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents datPaid1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkPaid1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtBy1 As System.Windows.Forms.TextBox
End Class
