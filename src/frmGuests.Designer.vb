Partial Class frmGuests
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGuests))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picBoxHELP = New System.Windows.Forms.PictureBox()
        Me.lblWeddingDate = New System.Windows.Forms.Label()
        Me.lblBrideGroom = New System.Windows.Forms.Label()
        Me.pnlGuests = New System.Windows.Forms.Panel()
        Me.btnMainMenu = New System.Windows.Forms.Button()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.btnExp = New System.Windows.Forms.Button()
        Me.btnSeatingPlan = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdi = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnNot = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTotalInvited = New System.Windows.Forms.Label()
        Me.lblAdults = New System.Windows.Forms.Label()
        Me.lblChildren = New System.Windows.Forms.Label()
        Me.lblBabies = New System.Windows.Forms.Label()
        Me.lblCeremony = New System.Windows.Forms.Label()
        Me.lblBreakfast = New System.Windows.Forms.Label()
        Me.lblReception = New System.Windows.Forms.Label()
        Me.lblRSVPsPending = New System.Windows.Forms.Label()
        Me.pnlGuestMnt = New System.Windows.Forms.Panel()
        Me.btnMainMenu3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTit = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNam = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAdd = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtAltTel = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtMob = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtOth = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboGender = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboFriend = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboHead = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.chkHeadofFamily = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboChild = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboBaby = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboInv = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboRSVP = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.chkAttending = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboAccom = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboHen = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboStag = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboReh = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cboRehDin = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboCer = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboBrek = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboRec = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboVeget = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboVegan = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnBack2 = New System.Windows.Forms.Button()
        Me.pnlGuestNotes = New System.Windows.Forms.Panel()
        Me.btnMainMenu4 = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblGuestNam = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnPrintNotes = New System.Windows.Forms.Button()
        Me.btnSaveNotes = New System.Windows.Forms.Button()
        Me.btnBack3 = New System.Windows.Forms.Button()
        Me.pnlGuestReports = New System.Windows.Forms.Panel()
        Me.btnMainMenu2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.radGuests = New System.Windows.Forms.RadioButton()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.radAtten = New System.Windows.Forms.RadioButton()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.radAdult = New System.Windows.Forms.RadioButton()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.radChild = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.radHenlist = New System.Windows.Forms.RadioButton()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.radStaglist = New System.Windows.Forms.RadioButton()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.radReh = New System.Windows.Forms.RadioButton()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.radRehDin = New System.Windows.Forms.RadioButton()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.radCer = New System.Windows.Forms.RadioButton()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.radBrek = New System.Windows.Forms.RadioButton()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.radRec = New System.Windows.Forms.RadioButton()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.radAccom = New System.Windows.Forms.RadioButton()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.radRSVP = New System.Windows.Forms.RadioButton()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.radVeg = New System.Windows.Forms.RadioButton()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.radVegan = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.radAllguestnotes = New System.Windows.Forms.RadioButton()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.pnlExport = New System.Windows.Forms.Panel()
        Me.btnMainMenu6 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.radExpAll = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.radExpNam = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnBack5 = New System.Windows.Forms.Button()
        Me.pnlTableSetup = New System.Windows.Forms.Panel()
        Me.btnMainMenu5 = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtNosTab = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtMaxTab = New System.Windows.Forms.TextBox()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.pnlSeatingPlan = New System.Windows.Forms.Panel()
        Me.btnMainMenu7 = New System.Windows.Forms.Button()
        Me.btnTableSetup = New System.Windows.Forms.Button()
        Me.btnSeatNotes = New System.Windows.Forms.Button()
        Me.btnSeatReports = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblNosTables = New System.Windows.Forms.Label()
        Me.lblGuestsPerTable = New System.Windows.Forms.Label()
        Me.grdSeatingPlan = New System.Windows.Forms.DataGridView()
        Me.lblTopTbl = New System.Windows.Forms.Label()
        Me.lblTbl1 = New System.Windows.Forms.Label()
        Me.lblTbl2 = New System.Windows.Forms.Label()
        Me.lblTbl3 = New System.Windows.Forms.Label()
        Me.lblTbl4 = New System.Windows.Forms.Label()
        Me.lblTbl5 = New System.Windows.Forms.Label()
        Me.lblTbl6 = New System.Windows.Forms.Label()
        Me.lblTbl7 = New System.Windows.Forms.Label()
        Me.lblTbl8 = New System.Windows.Forms.Label()
        Me.lblTbl9 = New System.Windows.Forms.Label()
        Me.lblTbl10 = New System.Windows.Forms.Label()
        Me.lblTbl11 = New System.Windows.Forms.Label()
        Me.lblTbl12 = New System.Windows.Forms.Label()
        Me.lblTbl13 = New System.Windows.Forms.Label()
        Me.lblTbl14 = New System.Windows.Forms.Label()
        Me.lblTbl15 = New System.Windows.Forms.Label()
        Me.lblTbl16 = New System.Windows.Forms.Label()
        Me.lblTbl17 = New System.Windows.Forms.Label()
        Me.lblTbl18 = New System.Windows.Forms.Label()
        Me.lblTbl19 = New System.Windows.Forms.Label()
        Me.lblUnseatedGuests = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.btnSaveSeatingPlan = New System.Windows.Forms.Button()
        Me.btnBack4 = New System.Windows.Forms.Button()
        Me.pnlSeatingPlanNotes = New System.Windows.Forms.Panel()
        Me.btnMainMenu8 = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtSeatPlanNotes = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.btnPrintSeatNotes = New System.Windows.Forms.Button()
        Me.btnSaveSeatNotes = New System.Windows.Forms.Button()
        Me.btnBack6 = New System.Windows.Forms.Button()
        Me.pnlSeatingPlanReports = New System.Windows.Forms.Panel()
        Me.btnMainMenu9 = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.radSeat = New System.Windows.Forms.RadioButton()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.radUnseat = New System.Windows.Forms.RadioButton()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.radTable = New System.Windows.Forms.RadioButton()
        Me.cboTable = New System.Windows.Forms.ComboBox()
        Me.btnPrintSeatPlan = New System.Windows.Forms.Button()
        Me.btnBack9 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoxHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGuests.SuspendLayout()
        Me.pnlGuestMnt.SuspendLayout()
        Me.pnlGuestNotes.SuspendLayout()
        Me.pnlGuestReports.SuspendLayout()
        Me.pnlExport.SuspendLayout()
        Me.pnlTableSetup.SuspendLayout()
        Me.pnlSeatingPlan.SuspendLayout()
        Me.pnlSeatingPlanNotes.SuspendLayout()
        Me.pnlSeatingPlanReports.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSeatingPlan, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'pnlGuests
        '
        Me.pnlGuests.Controls.Add(Me.btnMainMenu)
        Me.pnlGuests.Controls.Add(Me.btnReports)
        Me.pnlGuests.Controls.Add(Me.btnExp)
        Me.pnlGuests.Controls.Add(Me.btnSeatingPlan)
        Me.pnlGuests.Controls.Add(Me.btnAdd)
        Me.pnlGuests.Controls.Add(Me.btnEdi)
        Me.pnlGuests.Controls.Add(Me.btnDel)
        Me.pnlGuests.Controls.Add(Me.btnNot)
        Me.pnlGuests.Controls.Add(Me.Label1)
        Me.pnlGuests.Controls.Add(Me.DataGridView1)
        Me.pnlGuests.Controls.Add(Me.Label7)
        Me.pnlGuests.Controls.Add(Me.lblTotalInvited)
        Me.pnlGuests.Controls.Add(Me.lblAdults)
        Me.pnlGuests.Controls.Add(Me.lblChildren)
        Me.pnlGuests.Controls.Add(Me.lblBabies)
        Me.pnlGuests.Controls.Add(Me.lblCeremony)
        Me.pnlGuests.Controls.Add(Me.lblBreakfast)
        Me.pnlGuests.Controls.Add(Me.lblReception)
        Me.pnlGuests.Controls.Add(Me.lblRSVPsPending)
        Me.pnlGuests.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGuests.Location = New System.Drawing.Point(5, 90)
        Me.pnlGuests.Name = "pnlGuests"
        Me.pnlGuests.Size = New System.Drawing.Size(979, 581)
        Me.btnMainMenu.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu.Text = "Main Menu"
        Me.btnReports.Location = New System.Drawing.Point(3, 30)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(200, 25)
        Me.btnReports.Text = "Reports"
        Me.btnExp.Location = New System.Drawing.Point(3, 57)
        Me.btnExp.Name = "btnExp"
        Me.btnExp.Size = New System.Drawing.Size(200, 25)
        Me.btnExp.Text = "Export"
        Me.btnSeatingPlan.Location = New System.Drawing.Point(3, 84)
        Me.btnSeatingPlan.Name = "btnSeatingPlan"
        Me.btnSeatingPlan.Size = New System.Drawing.Size(200, 25)
        Me.btnSeatingPlan.Text = "Seating Plan"
        Me.btnAdd.Location = New System.Drawing.Point(773, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(200, 25)
        Me.btnAdd.Text = "Add a Guest"
        Me.btnEdi.Location = New System.Drawing.Point(773, 30)
        Me.btnEdi.Name = "btnEdi"
        Me.btnEdi.Size = New System.Drawing.Size(200, 25)
        Me.btnEdi.Text = "Edit Guest"
        Me.btnDel.Location = New System.Drawing.Point(773, 57)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(200, 25)
        Me.btnDel.Text = "Delete Guest"
        Me.btnNot.Location = New System.Drawing.Point(773, 84)
        Me.btnNot.Name = "btnNot"
        Me.btnNot.Size = New System.Drawing.Size(200, 25)
        Me.btnNot.Text = "Notes"
        Me.Label1.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(217, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(545, 73)
        Me.Label1.Text = "Guests"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeight = 26
        Me.DataGridView1.Location = New System.Drawing.Point(19, 125)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(940, 329)
        Me.Label7.Location = New System.Drawing.Point(500, 460)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(459, 25)
        Me.Label7.Text = "Double click Guest Name to edit"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTotalInvited.Location = New System.Drawing.Point(19, 460)
        Me.lblTotalInvited.Name = "lblTotalInvited"
        Me.lblTotalInvited.Size = New System.Drawing.Size(230, 25)
        Me.lblTotalInvited.Text = "Total invited: "
        Me.lblTotalInvited.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAdults.Location = New System.Drawing.Point(19, 486)
        Me.lblAdults.Name = "lblAdults"
        Me.lblAdults.Size = New System.Drawing.Size(230, 25)
        Me.lblAdults.Text = "Adults: "
        Me.lblAdults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblChildren.Location = New System.Drawing.Point(19, 512)
        Me.lblChildren.Name = "lblChildren"
        Me.lblChildren.Size = New System.Drawing.Size(230, 25)
        Me.lblChildren.Text = "Children: "
        Me.lblChildren.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBabies.Location = New System.Drawing.Point(19, 538)
        Me.lblBabies.Name = "lblBabies"
        Me.lblBabies.Size = New System.Drawing.Size(230, 25)
        Me.lblBabies.Text = "Babies: "
        Me.lblBabies.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCeremony.Location = New System.Drawing.Point(260, 460)
        Me.lblCeremony.Name = "lblCeremony"
        Me.lblCeremony.Size = New System.Drawing.Size(230, 25)
        Me.lblCeremony.Text = "Ceremony: "
        Me.lblCeremony.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBreakfast.Location = New System.Drawing.Point(260, 486)
        Me.lblBreakfast.Name = "lblBreakfast"
        Me.lblBreakfast.Size = New System.Drawing.Size(230, 25)
        Me.lblBreakfast.Text = "Wedding breakfast: "
        Me.lblBreakfast.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReception.Location = New System.Drawing.Point(260, 512)
        Me.lblReception.Name = "lblReception"
        Me.lblReception.Size = New System.Drawing.Size(230, 25)
        Me.lblReception.Text = "Reception: "
        Me.lblReception.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRSVPsPending.Location = New System.Drawing.Point(260, 538)
        Me.lblRSVPsPending.Name = "lblRSVPsPending"
        Me.lblRSVPsPending.Size = New System.Drawing.Size(230, 25)
        Me.lblRSVPsPending.Text = "RSVPs pending: "
        Me.lblRSVPsPending.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlGuestMnt
        '
        Me.pnlGuestMnt.Controls.Add(Me.btnMainMenu3)
        Me.pnlGuestMnt.Controls.Add(Me.Label6)
        Me.pnlGuestMnt.Controls.Add(Me.Label12)
        Me.pnlGuestMnt.Controls.Add(Me.txtTit)
        Me.pnlGuestMnt.Controls.Add(Me.Label11)
        Me.pnlGuestMnt.Controls.Add(Me.txtNam)
        Me.pnlGuestMnt.Controls.Add(Me.Label10)
        Me.pnlGuestMnt.Controls.Add(Me.txtAdd)
        Me.pnlGuestMnt.Controls.Add(Me.Label13)
        Me.pnlGuestMnt.Controls.Add(Me.txtTel)
        Me.pnlGuestMnt.Controls.Add(Me.Label67)
        Me.pnlGuestMnt.Controls.Add(Me.txtAltTel)
        Me.pnlGuestMnt.Controls.Add(Me.Label14)
        Me.pnlGuestMnt.Controls.Add(Me.txtMob)
        Me.pnlGuestMnt.Controls.Add(Me.Label15)
        Me.pnlGuestMnt.Controls.Add(Me.txtMail)
        Me.pnlGuestMnt.Controls.Add(Me.Label40)
        Me.pnlGuestMnt.Controls.Add(Me.txtOth)
        Me.pnlGuestMnt.Controls.Add(Me.Label16)
        Me.pnlGuestMnt.Controls.Add(Me.cboGender)
        Me.pnlGuestMnt.Controls.Add(Me.Label2)
        Me.pnlGuestMnt.Controls.Add(Me.cboFriend)
        Me.pnlGuestMnt.Controls.Add(Me.Label17)
        Me.pnlGuestMnt.Controls.Add(Me.cboHead)
        Me.pnlGuestMnt.Controls.Add(Me.Label66)
        Me.pnlGuestMnt.Controls.Add(Me.chkHeadofFamily)
        Me.pnlGuestMnt.Controls.Add(Me.Label19)
        Me.pnlGuestMnt.Controls.Add(Me.cboChild)
        Me.pnlGuestMnt.Controls.Add(Me.Label18)
        Me.pnlGuestMnt.Controls.Add(Me.cboBaby)
        Me.pnlGuestMnt.Controls.Add(Me.Label22)
        Me.pnlGuestMnt.Controls.Add(Me.cboInv)
        Me.pnlGuestMnt.Controls.Add(Me.Label21)
        Me.pnlGuestMnt.Controls.Add(Me.cboRSVP)
        Me.pnlGuestMnt.Controls.Add(Me.Label41)
        Me.pnlGuestMnt.Controls.Add(Me.chkAttending)
        Me.pnlGuestMnt.Controls.Add(Me.Label20)
        Me.pnlGuestMnt.Controls.Add(Me.cboAccom)
        Me.pnlGuestMnt.Controls.Add(Me.Label37)
        Me.pnlGuestMnt.Controls.Add(Me.Label27)
        Me.pnlGuestMnt.Controls.Add(Me.Label28)
        Me.pnlGuestMnt.Controls.Add(Me.cboHen)
        Me.pnlGuestMnt.Controls.Add(Me.Label31)
        Me.pnlGuestMnt.Controls.Add(Me.cboStag)
        Me.pnlGuestMnt.Controls.Add(Me.Label33)
        Me.pnlGuestMnt.Controls.Add(Me.cboReh)
        Me.pnlGuestMnt.Controls.Add(Me.Label32)
        Me.pnlGuestMnt.Controls.Add(Me.cboRehDin)
        Me.pnlGuestMnt.Controls.Add(Me.Label36)
        Me.pnlGuestMnt.Controls.Add(Me.cboCer)
        Me.pnlGuestMnt.Controls.Add(Me.Label35)
        Me.pnlGuestMnt.Controls.Add(Me.cboBrek)
        Me.pnlGuestMnt.Controls.Add(Me.Label34)
        Me.pnlGuestMnt.Controls.Add(Me.cboRec)
        Me.pnlGuestMnt.Controls.Add(Me.Label39)
        Me.pnlGuestMnt.Controls.Add(Me.cboVeget)
        Me.pnlGuestMnt.Controls.Add(Me.Label38)
        Me.pnlGuestMnt.Controls.Add(Me.cboVegan)
        Me.pnlGuestMnt.Controls.Add(Me.Label9)
        Me.pnlGuestMnt.Controls.Add(Me.btnSave)
        Me.pnlGuestMnt.Controls.Add(Me.btnBack2)
        Me.pnlGuestMnt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGuestMnt.Location = New System.Drawing.Point(5, 90)
        Me.pnlGuestMnt.Name = "pnlGuestMnt"
        Me.pnlGuestMnt.Size = New System.Drawing.Size(979, 581)
        Me.pnlGuestMnt.Visible = False
        Me.btnMainMenu3.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu3.Name = "btnMainMenu3"
        Me.btnMainMenu3.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu3.Text = "Main Menu"
        Me.Label6.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(217, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(545, 50)
        Me.Label6.Text = "Guest Information"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 68)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 22)
        Me.Label12.Text = "Title"
        Me.txtTit.Location = New System.Drawing.Point(130, 65)
        Me.txtTit.MaxLength = 20
        Me.txtTit.Name = "txtTit"
        Me.txtTit.Size = New System.Drawing.Size(245, 26)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 22)
        Me.Label11.Text = "Name"
        Me.txtNam.Location = New System.Drawing.Point(130, 97)
        Me.txtNam.MaxLength = 100
        Me.txtNam.Name = "txtNam"
        Me.txtNam.Size = New System.Drawing.Size(245, 26)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 22)
        Me.Label10.Text = "Address"
        Me.txtAdd.Location = New System.Drawing.Point(130, 129)
        Me.txtAdd.MaxLength = 200
        Me.txtAdd.Multiline = True
        Me.txtAdd.Name = "txtAdd"
        Me.txtAdd.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAdd.Size = New System.Drawing.Size(245, 90)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 228)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(115, 22)
        Me.Label13.Text = "Tel No"
        Me.txtTel.Location = New System.Drawing.Point(130, 225)
        Me.txtTel.MaxLength = 20
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(245, 26)
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(15, 260)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(115, 22)
        Me.Label67.Text = "Alt Tel No"
        Me.txtAltTel.Location = New System.Drawing.Point(130, 257)
        Me.txtAltTel.MaxLength = 20
        Me.txtAltTel.Name = "txtAltTel"
        Me.txtAltTel.Size = New System.Drawing.Size(245, 26)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 292)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 22)
        Me.Label14.Text = "Mobile"
        Me.txtMob.Location = New System.Drawing.Point(130, 289)
        Me.txtMob.MaxLength = 20
        Me.txtMob.Name = "txtMob"
        Me.txtMob.Size = New System.Drawing.Size(245, 26)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 324)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(115, 22)
        Me.Label15.Text = "Email"
        Me.txtMail.Location = New System.Drawing.Point(130, 321)
        Me.txtMail.MaxLength = 100
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(245, 26)
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(15, 356)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(115, 22)
        Me.Label40.Text = "Other info"
        Me.txtOth.Location = New System.Drawing.Point(130, 353)
        Me.txtOth.MaxLength = 255
        Me.txtOth.Multiline = True
        Me.txtOth.Name = "txtOth"
        Me.txtOth.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOth.Size = New System.Drawing.Size(245, 90)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(395, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(160, 22)
        Me.Label16.Text = "Gender"
        Me.cboGender.FormattingEnabled = True
        Me.cboGender.Items.AddRange(New Object() {"Male", "Female"})
        Me.cboGender.Location = New System.Drawing.Point(560, 65)
        Me.cboGender.Name = "cboGender"
        Me.cboGender.Size = New System.Drawing.Size(150, 26)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(395, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 22)
        Me.Label2.Text = "Friend of"
        Me.cboFriend.FormattingEnabled = True
        Me.cboFriend.Items.AddRange(New Object() {"Bride", "Groom", "Bride and Groom"})
        Me.cboFriend.Location = New System.Drawing.Point(560, 97)
        Me.cboFriend.Name = "cboFriend"
        Me.cboFriend.Size = New System.Drawing.Size(150, 26)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(395, 132)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(160, 22)
        Me.Label17.Text = "Head of family"
        Me.cboHead.FormattingEnabled = True
        Me.cboHead.Location = New System.Drawing.Point(560, 129)
        Me.cboHead.Name = "cboHead"
        Me.cboHead.Size = New System.Drawing.Size(150, 26)
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(395, 164)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(160, 22)
        Me.Label66.Text = "Is head of family"
        Me.chkHeadofFamily.Location = New System.Drawing.Point(560, 164)
        Me.chkHeadofFamily.Name = "chkHeadofFamily"
        Me.chkHeadofFamily.Size = New System.Drawing.Size(20, 20)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(395, 196)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 22)
        Me.Label19.Text = "Child"
        Me.cboChild.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChild.FormattingEnabled = True
        Me.cboChild.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboChild.Location = New System.Drawing.Point(560, 193)
        Me.cboChild.Name = "cboChild"
        Me.cboChild.Size = New System.Drawing.Size(150, 26)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(395, 228)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(160, 22)
        Me.Label18.Text = "Baby"
        Me.cboBaby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaby.FormattingEnabled = True
        Me.cboBaby.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboBaby.Location = New System.Drawing.Point(560, 225)
        Me.cboBaby.Name = "cboBaby"
        Me.cboBaby.Size = New System.Drawing.Size(150, 26)
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(395, 260)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(160, 22)
        Me.Label22.Text = "Invitation sent"
        Me.cboInv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInv.FormattingEnabled = True
        Me.cboInv.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboInv.Location = New System.Drawing.Point(560, 257)
        Me.cboInv.Name = "cboInv"
        Me.cboInv.Size = New System.Drawing.Size(150, 26)
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(395, 292)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 22)
        Me.Label21.Text = "RSVP received"
        Me.cboRSVP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRSVP.FormattingEnabled = True
        Me.cboRSVP.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboRSVP.Location = New System.Drawing.Point(560, 289)
        Me.cboRSVP.Name = "cboRSVP"
        Me.cboRSVP.Size = New System.Drawing.Size(150, 26)
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(395, 324)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(160, 22)
        Me.Label41.Text = "Attending"
        Me.chkAttending.Location = New System.Drawing.Point(560, 324)
        Me.chkAttending.Name = "chkAttending"
        Me.chkAttending.Size = New System.Drawing.Size(20, 20)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(395, 356)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(160, 22)
        Me.Label20.Text = "Accommodation"
        Me.cboAccom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAccom.FormattingEnabled = True
        Me.cboAccom.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboAccom.Location = New System.Drawing.Point(560, 353)
        Me.cboAccom.Name = "cboAccom"
        Me.cboAccom.Size = New System.Drawing.Size(150, 26)
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(725, 68)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(240, 22)
        Me.Label37.Text = "Attending events"
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(725, 324)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(240, 22)
        Me.Label27.Text = "Requirements"
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(725, 100)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(150, 22)
        Me.Label28.Text = "Hen night"
        Me.cboHen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHen.FormattingEnabled = True
        Me.cboHen.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboHen.Location = New System.Drawing.Point(885, 97)
        Me.cboHen.Name = "cboHen"
        Me.cboHen.Size = New System.Drawing.Size(75, 26)
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(725, 132)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(150, 22)
        Me.Label31.Text = "Stag night"
        Me.cboStag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStag.FormattingEnabled = True
        Me.cboStag.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboStag.Location = New System.Drawing.Point(885, 129)
        Me.cboStag.Name = "cboStag"
        Me.cboStag.Size = New System.Drawing.Size(75, 26)
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(725, 164)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(150, 22)
        Me.Label33.Text = "Rehearsal"
        Me.cboReh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReh.FormattingEnabled = True
        Me.cboReh.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboReh.Location = New System.Drawing.Point(885, 161)
        Me.cboReh.Name = "cboReh"
        Me.cboReh.Size = New System.Drawing.Size(75, 26)
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(725, 196)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(150, 22)
        Me.Label32.Text = "Rehearsal dinner"
        Me.cboRehDin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRehDin.FormattingEnabled = True
        Me.cboRehDin.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboRehDin.Location = New System.Drawing.Point(885, 193)
        Me.cboRehDin.Name = "cboRehDin"
        Me.cboRehDin.Size = New System.Drawing.Size(75, 26)
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(725, 228)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(150, 22)
        Me.Label36.Text = "Ceremony"
        Me.cboCer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCer.FormattingEnabled = True
        Me.cboCer.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboCer.Location = New System.Drawing.Point(885, 225)
        Me.cboCer.Name = "cboCer"
        Me.cboCer.Size = New System.Drawing.Size(75, 26)
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(725, 260)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(150, 22)
        Me.Label35.Text = "Breakfast"
        Me.cboBrek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBrek.FormattingEnabled = True
        Me.cboBrek.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboBrek.Location = New System.Drawing.Point(885, 257)
        Me.cboBrek.Name = "cboBrek"
        Me.cboBrek.Size = New System.Drawing.Size(75, 26)
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(725, 292)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(150, 22)
        Me.Label34.Text = "Reception"
        Me.cboRec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRec.FormattingEnabled = True
        Me.cboRec.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboRec.Location = New System.Drawing.Point(885, 289)
        Me.cboRec.Name = "cboRec"
        Me.cboRec.Size = New System.Drawing.Size(75, 26)
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(725, 356)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(150, 22)
        Me.Label39.Text = "Vegetarian"
        Me.cboVeget.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVeget.FormattingEnabled = True
        Me.cboVeget.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboVeget.Location = New System.Drawing.Point(885, 353)
        Me.cboVeget.Name = "cboVeget"
        Me.cboVeget.Size = New System.Drawing.Size(75, 26)
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(725, 388)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(150, 22)
        Me.Label38.Text = "Vegan"
        Me.cboVegan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVegan.FormattingEnabled = True
        Me.cboVegan.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboVegan.Location = New System.Drawing.Point(885, 385)
        Me.cboVegan.Name = "cboVegan"
        Me.cboVegan.Size = New System.Drawing.Size(75, 26)
        Me.Label9.Location = New System.Drawing.Point(19, 513)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(486, 25)
        Me.Label9.Text = "Enter the guest's details, and then click on Save"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Purple
        Me.btnSave.Image = My.Resources.Resources._1save
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.Location = New System.Drawing.Point(667, 500)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(150, 45)
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack2.Location = New System.Drawing.Point(823, 500)
        Me.btnBack2.Name = "btnBack2"
        Me.btnBack2.Size = New System.Drawing.Size(150, 45)
        Me.btnBack2.Text = "Back"
        '
        'pnlGuestNotes
        '
        Me.pnlGuestNotes.Controls.Add(Me.btnMainMenu4)
        Me.pnlGuestNotes.Controls.Add(Me.Label30)
        Me.pnlGuestNotes.Controls.Add(Me.lblGuestNam)
        Me.pnlGuestNotes.Controls.Add(Me.txtNotes)
        Me.pnlGuestNotes.Controls.Add(Me.Label29)
        Me.pnlGuestNotes.Controls.Add(Me.btnPrintNotes)
        Me.pnlGuestNotes.Controls.Add(Me.btnSaveNotes)
        Me.pnlGuestNotes.Controls.Add(Me.btnBack3)
        Me.pnlGuestNotes.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGuestNotes.Location = New System.Drawing.Point(5, 90)
        Me.pnlGuestNotes.Name = "pnlGuestNotes"
        Me.pnlGuestNotes.Size = New System.Drawing.Size(979, 581)
        Me.pnlGuestNotes.Visible = False
        Me.btnMainMenu4.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu4.Name = "btnMainMenu4"
        Me.btnMainMenu4.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu4.Text = "Main Menu"
        Me.Label30.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(217, 12)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(545, 73)
        Me.Label30.Text = "Guest Notes"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblGuestNam.Font = New System.Drawing.Font("Arial", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestNam.Location = New System.Drawing.Point(131, 79)
        Me.lblGuestNam.Name = "lblGuestNam"
        Me.lblGuestNam.Size = New System.Drawing.Size(717, 43)
        Me.lblGuestNam.Text = "lblGuestNam"
        Me.lblGuestNam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtNotes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.Location = New System.Drawing.Point(137, 128)
        Me.txtNotes.MaxLength = 65000
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(705, 326)
        Me.Label29.Location = New System.Drawing.Point(19, 513)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(486, 25)
        Me.Label29.Text = "Enter your Notes, and then click on Save"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPrintNotes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintNotes.Location = New System.Drawing.Point(511, 500)
        Me.btnPrintNotes.Name = "btnPrintNotes"
        Me.btnPrintNotes.Size = New System.Drawing.Size(150, 45)
        Me.btnPrintNotes.Text = "Print"
        Me.btnSaveNotes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveNotes.ForeColor = System.Drawing.Color.Purple
        Me.btnSaveNotes.Image = My.Resources.Resources._1save
        Me.btnSaveNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveNotes.Location = New System.Drawing.Point(667, 500)
        Me.btnSaveNotes.Name = "btnSaveNotes"
        Me.btnSaveNotes.Size = New System.Drawing.Size(150, 45)
        Me.btnSaveNotes.Text = "Save"
        Me.btnSaveNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack3.Location = New System.Drawing.Point(823, 500)
        Me.btnBack3.Name = "btnBack3"
        Me.btnBack3.Size = New System.Drawing.Size(150, 45)
        Me.btnBack3.Text = "Back"
        '
        'pnlGuestReports
        '
        Me.pnlGuestReports.Controls.Add(Me.btnMainMenu2)
        Me.pnlGuestReports.Controls.Add(Me.Label3)
        Me.pnlGuestReports.Controls.Add(Me.Label5)
        Me.pnlGuestReports.Controls.Add(Me.radGuests)
        Me.pnlGuestReports.Controls.Add(Me.Label62)
        Me.pnlGuestReports.Controls.Add(Me.radAtten)
        Me.pnlGuestReports.Controls.Add(Me.Label63)
        Me.pnlGuestReports.Controls.Add(Me.radAdult)
        Me.pnlGuestReports.Controls.Add(Me.Label64)
        Me.pnlGuestReports.Controls.Add(Me.radChild)
        Me.pnlGuestReports.Controls.Add(Me.Label8)
        Me.pnlGuestReports.Controls.Add(Me.radHenlist)
        Me.pnlGuestReports.Controls.Add(Me.Label52)
        Me.pnlGuestReports.Controls.Add(Me.radStaglist)
        Me.pnlGuestReports.Controls.Add(Me.Label53)
        Me.pnlGuestReports.Controls.Add(Me.radReh)
        Me.pnlGuestReports.Controls.Add(Me.Label54)
        Me.pnlGuestReports.Controls.Add(Me.radRehDin)
        Me.pnlGuestReports.Controls.Add(Me.Label55)
        Me.pnlGuestReports.Controls.Add(Me.radCer)
        Me.pnlGuestReports.Controls.Add(Me.Label56)
        Me.pnlGuestReports.Controls.Add(Me.radBrek)
        Me.pnlGuestReports.Controls.Add(Me.Label57)
        Me.pnlGuestReports.Controls.Add(Me.radRec)
        Me.pnlGuestReports.Controls.Add(Me.Label58)
        Me.pnlGuestReports.Controls.Add(Me.radAccom)
        Me.pnlGuestReports.Controls.Add(Me.Label59)
        Me.pnlGuestReports.Controls.Add(Me.radRSVP)
        Me.pnlGuestReports.Controls.Add(Me.Label60)
        Me.pnlGuestReports.Controls.Add(Me.radVeg)
        Me.pnlGuestReports.Controls.Add(Me.Label61)
        Me.pnlGuestReports.Controls.Add(Me.radVegan)
        Me.pnlGuestReports.Controls.Add(Me.Label4)
        Me.pnlGuestReports.Controls.Add(Me.radAllguestnotes)
        Me.pnlGuestReports.Controls.Add(Me.btnPrint)
        Me.pnlGuestReports.Controls.Add(Me.btnBack)
        Me.pnlGuestReports.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGuestReports.Location = New System.Drawing.Point(5, 90)
        Me.pnlGuestReports.Name = "pnlGuestReports"
        Me.pnlGuestReports.Size = New System.Drawing.Size(979, 581)
        Me.pnlGuestReports.Visible = False
        Me.btnMainMenu2.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu2.Name = "btnMainMenu2"
        Me.btnMainMenu2.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu2.Text = "Main Menu"
        Me.Label3.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(217, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(545, 73)
        Me.Label3.Text = "Guest Reports"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(90, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(300, 27)
        Me.Label5.Text = "All guests"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radGuests.Checked = True
        Me.radGuests.Location = New System.Drawing.Point(400, 114)
        Me.radGuests.Name = "radGuests"
        Me.radGuests.Size = New System.Drawing.Size(20, 20)
        Me.Label62.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(90, 146)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(300, 27)
        Me.Label62.Text = "Guests attending"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radAtten.Location = New System.Drawing.Point(400, 150)
        Me.radAtten.Name = "radAtten"
        Me.radAtten.Size = New System.Drawing.Size(20, 20)
        Me.Label63.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(90, 182)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(300, 27)
        Me.Label63.Text = "Adults only"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radAdult.Location = New System.Drawing.Point(400, 186)
        Me.radAdult.Name = "radAdult"
        Me.radAdult.Size = New System.Drawing.Size(20, 20)
        Me.Label64.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(90, 218)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(300, 27)
        Me.Label64.Text = "Children"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radChild.Location = New System.Drawing.Point(400, 222)
        Me.radChild.Name = "radChild"
        Me.radChild.Size = New System.Drawing.Size(20, 20)
        Me.Label8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(90, 254)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(300, 27)
        Me.Label8.Text = "Hen night guest list"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radHenlist.Location = New System.Drawing.Point(400, 258)
        Me.radHenlist.Name = "radHenlist"
        Me.radHenlist.Size = New System.Drawing.Size(20, 20)
        Me.Label52.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(90, 290)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(300, 27)
        Me.Label52.Text = "Stag night guest list"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radStaglist.Location = New System.Drawing.Point(400, 294)
        Me.radStaglist.Name = "radStaglist"
        Me.radStaglist.Size = New System.Drawing.Size(20, 20)
        Me.Label53.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(90, 326)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(300, 27)
        Me.Label53.Text = "Rehearsal"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radReh.Location = New System.Drawing.Point(400, 330)
        Me.radReh.Name = "radReh"
        Me.radReh.Size = New System.Drawing.Size(20, 20)
        Me.Label54.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(90, 362)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(300, 27)
        Me.Label54.Text = "Rehearsal dinner"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radRehDin.Location = New System.Drawing.Point(400, 366)
        Me.radRehDin.Name = "radRehDin"
        Me.radRehDin.Size = New System.Drawing.Size(20, 20)
        Me.Label55.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(520, 110)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(300, 27)
        Me.Label55.Text = "Ceremony"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radCer.Location = New System.Drawing.Point(830, 114)
        Me.radCer.Name = "radCer"
        Me.radCer.Size = New System.Drawing.Size(20, 20)
        Me.Label56.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(520, 146)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(300, 27)
        Me.Label56.Text = "Wedding breakfast"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radBrek.Location = New System.Drawing.Point(830, 150)
        Me.radBrek.Name = "radBrek"
        Me.radBrek.Size = New System.Drawing.Size(20, 20)
        Me.Label57.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(520, 182)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(300, 27)
        Me.Label57.Text = "Reception"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radRec.Location = New System.Drawing.Point(830, 186)
        Me.radRec.Name = "radRec"
        Me.radRec.Size = New System.Drawing.Size(20, 20)
        Me.Label58.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(520, 218)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(300, 27)
        Me.Label58.Text = "Accommodation requirements"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radAccom.Location = New System.Drawing.Point(830, 222)
        Me.radAccom.Name = "radAccom"
        Me.radAccom.Size = New System.Drawing.Size(20, 20)
        Me.Label59.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(520, 254)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(300, 27)
        Me.Label59.Text = "RSVP responses"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radRSVP.Location = New System.Drawing.Point(830, 258)
        Me.radRSVP.Name = "radRSVP"
        Me.radRSVP.Size = New System.Drawing.Size(20, 20)
        Me.Label60.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(520, 290)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(300, 27)
        Me.Label60.Text = "Vegetarians"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radVeg.Location = New System.Drawing.Point(830, 294)
        Me.radVeg.Name = "radVeg"
        Me.radVeg.Size = New System.Drawing.Size(20, 20)
        Me.Label61.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(520, 326)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(300, 27)
        Me.Label61.Text = "Vegans"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radVegan.Location = New System.Drawing.Point(830, 330)
        Me.radVegan.Name = "radVegan"
        Me.radVegan.Size = New System.Drawing.Size(20, 20)
        Me.Label4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(520, 362)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 27)
        Me.Label4.Text = "All guests with notes"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radAllguestnotes.Location = New System.Drawing.Point(830, 366)
        Me.radAllguestnotes.Name = "radAllguestnotes"
        Me.radAllguestnotes.Size = New System.Drawing.Size(20, 20)
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(667, 500)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(150, 50)
        Me.btnPrint.Text = "Print"
        Me.btnBack.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(823, 500)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(150, 50)
        Me.btnBack.Text = "Back"
        '
        'pnlExport
        '
        Me.pnlExport.Controls.Add(Me.btnMainMenu6)
        Me.pnlExport.Controls.Add(Me.Label26)
        Me.pnlExport.Controls.Add(Me.Label24)
        Me.pnlExport.Controls.Add(Me.radExpAll)
        Me.pnlExport.Controls.Add(Me.Label23)
        Me.pnlExport.Controls.Add(Me.radExpNam)
        Me.pnlExport.Controls.Add(Me.Label25)
        Me.pnlExport.Controls.Add(Me.btnExport)
        Me.pnlExport.Controls.Add(Me.btnBack5)
        Me.pnlExport.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlExport.Location = New System.Drawing.Point(5, 90)
        Me.pnlExport.Name = "pnlExport"
        Me.pnlExport.Size = New System.Drawing.Size(979, 581)
        Me.pnlExport.Visible = False
        Me.btnMainMenu6.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu6.Name = "btnMainMenu6"
        Me.btnMainMenu6.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu6.Text = "Main Menu"
        Me.Label26.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(217, 14)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(545, 73)
        Me.Label26.Text = "Export Guests"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label24.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(269, 155)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(350, 27)
        Me.Label24.Text = "Export all guest information"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radExpAll.Checked = True
        Me.radExpAll.Location = New System.Drawing.Point(635, 162)
        Me.radExpAll.Name = "radExpAll"
        Me.radExpAll.Size = New System.Drawing.Size(20, 20)
        Me.Label23.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(269, 191)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(350, 27)
        Me.Label23.Text = "Export names and addresses"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radExpNam.Location = New System.Drawing.Point(635, 198)
        Me.radExpNam.Name = "radExpNam"
        Me.radExpNam.Size = New System.Drawing.Size(20, 20)
        Me.Label25.Location = New System.Drawing.Point(137, 508)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(524, 59)
        Me.Label25.Text = "Please select the required option, then click on Export.  The file created can then be opened in Excel, or used in Word to create labels."
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnExport.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.Location = New System.Drawing.Point(667, 512)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(150, 50)
        Me.btnExport.Text = "Export"
        Me.btnBack5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack5.Location = New System.Drawing.Point(823, 512)
        Me.btnBack5.Name = "btnBack5"
        Me.btnBack5.Size = New System.Drawing.Size(150, 50)
        Me.btnBack5.Text = "Back"
        '
        'pnlTableSetup
        '
        Me.pnlTableSetup.Controls.Add(Me.btnMainMenu5)
        Me.pnlTableSetup.Controls.Add(Me.Label45)
        Me.pnlTableSetup.Controls.Add(Me.Label48)
        Me.pnlTableSetup.Controls.Add(Me.txtNosTab)
        Me.pnlTableSetup.Controls.Add(Me.Label51)
        Me.pnlTableSetup.Controls.Add(Me.txtMaxTab)
        Me.pnlTableSetup.Controls.Add(Me.btnNext)
        Me.pnlTableSetup.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTableSetup.Location = New System.Drawing.Point(5, 90)
        Me.pnlTableSetup.Name = "pnlTableSetup"
        Me.pnlTableSetup.Size = New System.Drawing.Size(979, 581)
        Me.pnlTableSetup.Visible = False
        Me.btnMainMenu5.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu5.Name = "btnMainMenu5"
        Me.btnMainMenu5.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu5.Text = "Main Menu"
        Me.Label45.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(217, 12)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(545, 73)
        Me.Label45.Text = "Table Setup"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label48.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(250, 160)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(300, 27)
        Me.Label48.Text = "Number of tables"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtNosTab.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNosTab.Location = New System.Drawing.Point(560, 158)
        Me.txtNosTab.MaxLength = 2
        Me.txtNosTab.Name = "txtNosTab"
        Me.txtNosTab.Size = New System.Drawing.Size(100, 29)
        Me.Label51.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(250, 200)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(300, 27)
        Me.Label51.Text = "Maximum guests per table"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtMaxTab.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxTab.Location = New System.Drawing.Point(560, 198)
        Me.txtMaxTab.MaxLength = 3
        Me.txtMaxTab.Name = "txtMaxTab"
        Me.txtMaxTab.Size = New System.Drawing.Size(100, 29)
        Me.btnNext.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(823, 500)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(150, 45)
        Me.btnNext.Text = "Next"
        '
        'pnlSeatingPlan
        '
        Me.pnlSeatingPlan.Controls.Add(Me.btnMainMenu7)
        Me.pnlSeatingPlan.Controls.Add(Me.btnTableSetup)
        Me.pnlSeatingPlan.Controls.Add(Me.btnSeatNotes)
        Me.pnlSeatingPlan.Controls.Add(Me.btnSeatReports)
        Me.pnlSeatingPlan.Controls.Add(Me.Label46)
        Me.pnlSeatingPlan.Controls.Add(Me.lblNosTables)
        Me.pnlSeatingPlan.Controls.Add(Me.lblGuestsPerTable)
        Me.pnlSeatingPlan.Controls.Add(Me.grdSeatingPlan)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTopTbl)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl1)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl2)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl3)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl4)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl5)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl6)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl7)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl8)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl9)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl10)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl11)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl12)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl13)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl14)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl15)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl16)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl17)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl18)
        Me.pnlSeatingPlan.Controls.Add(Me.lblTbl19)
        Me.pnlSeatingPlan.Controls.Add(Me.lblUnseatedGuests)
        Me.pnlSeatingPlan.Controls.Add(Me.Label47)
        Me.pnlSeatingPlan.Controls.Add(Me.btnSaveSeatingPlan)
        Me.pnlSeatingPlan.Controls.Add(Me.btnBack4)
        Me.pnlSeatingPlan.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSeatingPlan.Location = New System.Drawing.Point(5, 90)
        Me.pnlSeatingPlan.Name = "pnlSeatingPlan"
        Me.pnlSeatingPlan.Size = New System.Drawing.Size(979, 581)
        Me.pnlSeatingPlan.Visible = False
        Me.btnMainMenu7.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu7.Name = "btnMainMenu7"
        Me.btnMainMenu7.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu7.Text = "Main Menu"
        Me.btnTableSetup.Location = New System.Drawing.Point(3, 30)
        Me.btnTableSetup.Name = "btnTableSetup"
        Me.btnTableSetup.Size = New System.Drawing.Size(200, 25)
        Me.btnTableSetup.Text = "Table Setup"
        Me.btnSeatNotes.Location = New System.Drawing.Point(3, 57)
        Me.btnSeatNotes.Name = "btnSeatNotes"
        Me.btnSeatNotes.Size = New System.Drawing.Size(200, 25)
        Me.btnSeatNotes.Text = "Notes"
        Me.btnSeatReports.Location = New System.Drawing.Point(3, 84)
        Me.btnSeatReports.Name = "btnSeatReports"
        Me.btnSeatReports.Size = New System.Drawing.Size(200, 25)
        Me.btnSeatReports.Text = "Reports"
        Me.Label46.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(217, 12)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(545, 73)
        Me.Label46.Text = "Seating Plan"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNosTables.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNosTables.Location = New System.Drawing.Point(765, 3)
        Me.lblNosTables.Name = "lblNosTables"
        Me.lblNosTables.Size = New System.Drawing.Size(210, 25)
        Me.lblNosTables.Text = "Number of tables: "
        Me.lblNosTables.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGuestsPerTable.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestsPerTable.Location = New System.Drawing.Point(765, 30)
        Me.lblGuestsPerTable.Name = "lblGuestsPerTable"
        Me.lblGuestsPerTable.Size = New System.Drawing.Size(210, 25)
        Me.lblGuestsPerTable.Text = "Maximum guests per table: "
        Me.lblGuestsPerTable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.grdSeatingPlan.AllowUserToAddRows = False
        Me.grdSeatingPlan.AllowUserToDeleteRows = False
        Me.grdSeatingPlan.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdSeatingPlan.ColumnHeadersHeight = 26
        Me.grdSeatingPlan.Location = New System.Drawing.Point(19, 115)
        Me.grdSeatingPlan.Name = "grdSeatingPlan"
        Me.grdSeatingPlan.Size = New System.Drawing.Size(940, 255)
        Me.lblTopTbl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopTbl.Location = New System.Drawing.Point(19, 374)
        Me.lblTopTbl.Name = "lblTopTbl"
        Me.lblTopTbl.Size = New System.Drawing.Size(230, 20)
        Me.lblTopTbl.Text = ""
        Me.lblTopTbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl1.Location = New System.Drawing.Point(19, 394)
        Me.lblTbl1.Name = "lblTbl1"
        Me.lblTbl1.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl1.Text = ""
        Me.lblTbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl2.Location = New System.Drawing.Point(19, 414)
        Me.lblTbl2.Name = "lblTbl2"
        Me.lblTbl2.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl2.Text = ""
        Me.lblTbl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl3.Location = New System.Drawing.Point(19, 434)
        Me.lblTbl3.Name = "lblTbl3"
        Me.lblTbl3.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl3.Text = ""
        Me.lblTbl3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl4.Location = New System.Drawing.Point(19, 454)
        Me.lblTbl4.Name = "lblTbl4"
        Me.lblTbl4.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl4.Text = ""
        Me.lblTbl4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl5.Location = New System.Drawing.Point(19, 474)
        Me.lblTbl5.Name = "lblTbl5"
        Me.lblTbl5.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl5.Text = ""
        Me.lblTbl5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl6.Location = New System.Drawing.Point(254, 374)
        Me.lblTbl6.Name = "lblTbl6"
        Me.lblTbl6.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl6.Text = ""
        Me.lblTbl6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl7.Location = New System.Drawing.Point(254, 394)
        Me.lblTbl7.Name = "lblTbl7"
        Me.lblTbl7.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl7.Text = ""
        Me.lblTbl7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl8.Location = New System.Drawing.Point(254, 414)
        Me.lblTbl8.Name = "lblTbl8"
        Me.lblTbl8.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl8.Text = ""
        Me.lblTbl8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl9.Location = New System.Drawing.Point(254, 434)
        Me.lblTbl9.Name = "lblTbl9"
        Me.lblTbl9.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl9.Text = ""
        Me.lblTbl9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl10.Location = New System.Drawing.Point(254, 454)
        Me.lblTbl10.Name = "lblTbl10"
        Me.lblTbl10.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl10.Text = ""
        Me.lblTbl10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl11.Location = New System.Drawing.Point(254, 474)
        Me.lblTbl11.Name = "lblTbl11"
        Me.lblTbl11.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl11.Text = ""
        Me.lblTbl11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl12.Location = New System.Drawing.Point(489, 374)
        Me.lblTbl12.Name = "lblTbl12"
        Me.lblTbl12.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl12.Text = ""
        Me.lblTbl12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl13.Location = New System.Drawing.Point(489, 394)
        Me.lblTbl13.Name = "lblTbl13"
        Me.lblTbl13.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl13.Text = ""
        Me.lblTbl13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl14.Location = New System.Drawing.Point(489, 414)
        Me.lblTbl14.Name = "lblTbl14"
        Me.lblTbl14.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl14.Text = ""
        Me.lblTbl14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl15.Location = New System.Drawing.Point(489, 434)
        Me.lblTbl15.Name = "lblTbl15"
        Me.lblTbl15.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl15.Text = ""
        Me.lblTbl15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl16.Location = New System.Drawing.Point(489, 454)
        Me.lblTbl16.Name = "lblTbl16"
        Me.lblTbl16.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl16.Text = ""
        Me.lblTbl16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl17.Location = New System.Drawing.Point(489, 474)
        Me.lblTbl17.Name = "lblTbl17"
        Me.lblTbl17.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl17.Text = ""
        Me.lblTbl17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl18.Location = New System.Drawing.Point(724, 374)
        Me.lblTbl18.Name = "lblTbl18"
        Me.lblTbl18.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl18.Text = ""
        Me.lblTbl18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTbl19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTbl19.Location = New System.Drawing.Point(724, 394)
        Me.lblTbl19.Name = "lblTbl19"
        Me.lblTbl19.Size = New System.Drawing.Size(230, 20)
        Me.lblTbl19.Text = ""
        Me.lblTbl19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUnseatedGuests.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnseatedGuests.Location = New System.Drawing.Point(724, 414)
        Me.lblUnseatedGuests.Name = "lblUnseatedGuests"
        Me.lblUnseatedGuests.Size = New System.Drawing.Size(230, 20)
        Me.lblUnseatedGuests.Text = ""
        Me.lblUnseatedGuests.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label47.Location = New System.Drawing.Point(19, 500)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(600, 50)
        Me.Label47.Text = "Enter a table number, or Top Table, for each guest in the Table no. column, then click on Save"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSaveSeatingPlan.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveSeatingPlan.ForeColor = System.Drawing.Color.Purple
        Me.btnSaveSeatingPlan.Image = My.Resources.Resources._1save
        Me.btnSaveSeatingPlan.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveSeatingPlan.Location = New System.Drawing.Point(667, 500)
        Me.btnSaveSeatingPlan.Name = "btnSaveSeatingPlan"
        Me.btnSaveSeatingPlan.Size = New System.Drawing.Size(150, 45)
        Me.btnSaveSeatingPlan.Text = "Save"
        Me.btnSaveSeatingPlan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack4.Location = New System.Drawing.Point(823, 500)
        Me.btnBack4.Name = "btnBack4"
        Me.btnBack4.Size = New System.Drawing.Size(150, 45)
        Me.btnBack4.Text = "Back"
        '
        'pnlSeatingPlanNotes
        '
        Me.pnlSeatingPlanNotes.Controls.Add(Me.btnMainMenu8)
        Me.pnlSeatingPlanNotes.Controls.Add(Me.Label49)
        Me.pnlSeatingPlanNotes.Controls.Add(Me.txtSeatPlanNotes)
        Me.pnlSeatingPlanNotes.Controls.Add(Me.Label50)
        Me.pnlSeatingPlanNotes.Controls.Add(Me.btnPrintSeatNotes)
        Me.pnlSeatingPlanNotes.Controls.Add(Me.btnSaveSeatNotes)
        Me.pnlSeatingPlanNotes.Controls.Add(Me.btnBack6)
        Me.pnlSeatingPlanNotes.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSeatingPlanNotes.Location = New System.Drawing.Point(5, 90)
        Me.pnlSeatingPlanNotes.Name = "pnlSeatingPlanNotes"
        Me.pnlSeatingPlanNotes.Size = New System.Drawing.Size(979, 581)
        Me.pnlSeatingPlanNotes.Visible = False
        Me.btnMainMenu8.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu8.Name = "btnMainMenu8"
        Me.btnMainMenu8.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu8.Text = "Main Menu"
        Me.Label49.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(217, 12)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(545, 73)
        Me.Label49.Text = "Seating Plan Notes"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtSeatPlanNotes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeatPlanNotes.Location = New System.Drawing.Point(137, 100)
        Me.txtSeatPlanNotes.MaxLength = 65000
        Me.txtSeatPlanNotes.Multiline = True
        Me.txtSeatPlanNotes.Name = "txtSeatPlanNotes"
        Me.txtSeatPlanNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSeatPlanNotes.Size = New System.Drawing.Size(705, 354)
        Me.Label50.Location = New System.Drawing.Point(19, 513)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(486, 25)
        Me.Label50.Text = "Enter your Notes, and then click on Save"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPrintSeatNotes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintSeatNotes.Location = New System.Drawing.Point(511, 500)
        Me.btnPrintSeatNotes.Name = "btnPrintSeatNotes"
        Me.btnPrintSeatNotes.Size = New System.Drawing.Size(150, 45)
        Me.btnPrintSeatNotes.Text = "Print"
        Me.btnSaveSeatNotes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveSeatNotes.ForeColor = System.Drawing.Color.Purple
        Me.btnSaveSeatNotes.Image = My.Resources.Resources._1save
        Me.btnSaveSeatNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveSeatNotes.Location = New System.Drawing.Point(667, 500)
        Me.btnSaveSeatNotes.Name = "btnSaveSeatNotes"
        Me.btnSaveSeatNotes.Size = New System.Drawing.Size(150, 45)
        Me.btnSaveSeatNotes.Text = "Save"
        Me.btnSaveSeatNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack6.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack6.Location = New System.Drawing.Point(823, 500)
        Me.btnBack6.Name = "btnBack6"
        Me.btnBack6.Size = New System.Drawing.Size(150, 45)
        Me.btnBack6.Text = "Back"
        '
        'pnlSeatingPlanReports
        '
        Me.pnlSeatingPlanReports.Controls.Add(Me.btnMainMenu9)
        Me.pnlSeatingPlanReports.Controls.Add(Me.Label44)
        Me.pnlSeatingPlanReports.Controls.Add(Me.Label42)
        Me.pnlSeatingPlanReports.Controls.Add(Me.radSeat)
        Me.pnlSeatingPlanReports.Controls.Add(Me.Label43)
        Me.pnlSeatingPlanReports.Controls.Add(Me.radUnseat)
        Me.pnlSeatingPlanReports.Controls.Add(Me.Label65)
        Me.pnlSeatingPlanReports.Controls.Add(Me.radTable)
        Me.pnlSeatingPlanReports.Controls.Add(Me.cboTable)
        Me.pnlSeatingPlanReports.Controls.Add(Me.btnPrintSeatPlan)
        Me.pnlSeatingPlanReports.Controls.Add(Me.btnBack9)
        Me.pnlSeatingPlanReports.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSeatingPlanReports.Location = New System.Drawing.Point(5, 90)
        Me.pnlSeatingPlanReports.Name = "pnlSeatingPlanReports"
        Me.pnlSeatingPlanReports.Size = New System.Drawing.Size(979, 581)
        Me.pnlSeatingPlanReports.Visible = False
        Me.btnMainMenu9.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu9.Name = "btnMainMenu9"
        Me.btnMainMenu9.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu9.Text = "Main Menu"
        Me.Label44.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(217, 12)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(545, 73)
        Me.Label44.Text = "Seating Plan Reports"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label42.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(300, 155)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(300, 27)
        Me.Label42.Text = "Seating plan"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radSeat.Checked = True
        Me.radSeat.Location = New System.Drawing.Point(610, 159)
        Me.radSeat.Name = "radSeat"
        Me.radSeat.Size = New System.Drawing.Size(20, 20)
        Me.Label43.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(300, 191)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(300, 27)
        Me.Label43.Text = "Unseated guests"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radUnseat.Location = New System.Drawing.Point(610, 195)
        Me.radUnseat.Name = "radUnseat"
        Me.radUnseat.Size = New System.Drawing.Size(20, 20)
        Me.Label65.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(300, 227)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(300, 27)
        Me.Label65.Text = "Guests at table"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.radTable.Location = New System.Drawing.Point(610, 231)
        Me.radTable.Name = "radTable"
        Me.radTable.Size = New System.Drawing.Size(20, 20)
        Me.cboTable.FormattingEnabled = True
        Me.cboTable.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTable.Location = New System.Drawing.Point(640, 226)
        Me.cboTable.Name = "cboTable"
        Me.cboTable.Size = New System.Drawing.Size(150, 30)
        Me.btnPrintSeatPlan.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintSeatPlan.Location = New System.Drawing.Point(667, 500)
        Me.btnPrintSeatPlan.Name = "btnPrintSeatPlan"
        Me.btnPrintSeatPlan.Size = New System.Drawing.Size(150, 50)
        Me.btnPrintSeatPlan.Text = "Print"
        Me.btnBack9.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack9.Location = New System.Drawing.Point(823, 500)
        Me.btnBack9.Name = "btnBack9"
        Me.btnBack9.Size = New System.Drawing.Size(150, 50)
        Me.btnBack9.Text = "Back"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmGuests
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LavenderBlush
        Me.ClientSize = New System.Drawing.Size(1007, 687)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlGuests)
        Me.Controls.Add(Me.pnlGuestMnt)
        Me.Controls.Add(Me.pnlGuestNotes)
        Me.Controls.Add(Me.pnlGuestReports)
        Me.Controls.Add(Me.pnlExport)
        Me.Controls.Add(Me.pnlTableSetup)
        Me.Controls.Add(Me.pnlSeatingPlan)
        Me.Controls.Add(Me.pnlSeatingPlanNotes)
        Me.Controls.Add(Me.pnlSeatingPlanReports)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmGuests"
        Me.Text = "PrireVel Wedding Planner - Guests"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoxHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGuests.ResumeLayout(False)
        Me.pnlGuests.PerformLayout()
        Me.pnlGuestMnt.ResumeLayout(False)
        Me.pnlGuestMnt.PerformLayout()
        Me.pnlGuestNotes.ResumeLayout(False)
        Me.pnlGuestNotes.PerformLayout()
        Me.pnlGuestReports.ResumeLayout(False)
        Me.pnlGuestReports.PerformLayout()
        Me.pnlExport.ResumeLayout(False)
        Me.pnlExport.PerformLayout()
        Me.pnlTableSetup.ResumeLayout(False)
        Me.pnlTableSetup.PerformLayout()
        Me.pnlSeatingPlan.ResumeLayout(False)
        Me.pnlSeatingPlan.PerformLayout()
        Me.pnlSeatingPlanNotes.ResumeLayout(False)
        Me.pnlSeatingPlanNotes.PerformLayout()
        Me.pnlSeatingPlanReports.ResumeLayout(False)
        Me.pnlSeatingPlanReports.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSeatingPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picBoxHELP As System.Windows.Forms.PictureBox
    Friend WithEvents pnlGuestReports As System.Windows.Forms.Panel
    Friend WithEvents btnMainMenu2 As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents radGuests As System.Windows.Forms.RadioButton
    Friend WithEvents radHenlist As System.Windows.Forms.RadioButton
    Friend WithEvents pnlGuests As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNot As System.Windows.Forms.Button
    Friend WithEvents btnExp As System.Windows.Forms.Button
    Friend WithEvents btnSeatingPlan As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnEdi As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblTotalInvited As System.Windows.Forms.Label
    Friend WithEvents pnlGuestMnt As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnBack2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtMob As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNam As System.Windows.Forms.TextBox
    Friend WithEvents btnMainMenu3 As System.Windows.Forms.Button
    Friend WithEvents pnlGuestNotes As System.Windows.Forms.Panel
    Friend WithEvents btnMainMenu4 As System.Windows.Forms.Button
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnSaveNotes As System.Windows.Forms.Button
    Friend WithEvents btnBack3 As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnPrintNotes As System.Windows.Forms.Button
    Friend WithEvents lblGuestNam As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlExport As System.Windows.Forms.Panel
    Friend WithEvents radExpAll As System.Windows.Forms.RadioButton
    Friend WithEvents radExpNam As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnBack5 As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu6 As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblReception As System.Windows.Forms.Label


    Friend WithEvents lblBreakfast As System.Windows.Forms.Label
    Friend WithEvents lblCeremony As System.Windows.Forms.Label
    Friend WithEvents lblBabies As System.Windows.Forms.Label
    Friend WithEvents lblChildren As System.Windows.Forms.Label
    Friend WithEvents lblAdults As System.Windows.Forms.Label
    Friend WithEvents lblRSVPsPending As System.Windows.Forms.Label
    Friend WithEvents lblWeddingDate As System.Windows.Forms.Label
    Friend WithEvents lblBrideGroom As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboFriend As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTit As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboBaby As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboChild As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboHead As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboGender As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboAccom As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtOth As System.Windows.Forms.TextBox
    Friend WithEvents cboVegan As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboVeget As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboRec As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cboBrek As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cboCer As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboRehDin As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cboReh As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboStag As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cboHen As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents chkAttending As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents pnlTableSetup As System.Windows.Forms.Panel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu5 As System.Windows.Forms.Button
    Friend WithEvents pnlSeatingPlan As System.Windows.Forms.Panel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents btnBack4 As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu7 As System.Windows.Forms.Button
    Friend WithEvents pnlSeatingPlanReports As System.Windows.Forms.Panel
    Friend WithEvents radSeat As System.Windows.Forms.RadioButton
    Friend WithEvents radUnseat As System.Windows.Forms.RadioButton
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents btnBack9 As System.Windows.Forms.Button
    Friend WithEvents btnPrintSeatPlan As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu9 As System.Windows.Forms.Button
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents pnlSeatingPlanNotes As System.Windows.Forms.Panel
    Friend WithEvents btnPrintSeatNotes As System.Windows.Forms.Button
    Friend WithEvents btnMainMenu8 As System.Windows.Forms.Button
    Friend WithEvents txtSeatPlanNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents btnSaveSeatNotes As System.Windows.Forms.Button

    Friend WithEvents btnBack6 As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents btnSeatNotes As System.Windows.Forms.Button
    Friend WithEvents btnSeatReports As System.Windows.Forms.Button
    Friend WithEvents btnTableSetup As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtMaxTab As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtNosTab As System.Windows.Forms.TextBox
    Friend WithEvents grdSeatingPlan As System.Windows.Forms.DataGridView
    Friend WithEvents radAtten As System.Windows.Forms.RadioButton
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents radAdult As System.Windows.Forms.RadioButton
    Friend WithEvents radChild As System.Windows.Forms.RadioButton
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents radVegan As System.Windows.Forms.RadioButton
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents radRSVP As System.Windows.Forms.RadioButton
    Friend WithEvents radVeg As System.Windows.Forms.RadioButton
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents radAccom As System.Windows.Forms.RadioButton
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents radBrek As System.Windows.Forms.RadioButton
    Friend WithEvents radRec As System.Windows.Forms.RadioButton
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents radCer As System.Windows.Forms.RadioButton
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents radReh As System.Windows.Forms.RadioButton
    Friend WithEvents radRehDin As System.Windows.Forms.RadioButton
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents radStaglist As System.Windows.Forms.RadioButton
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents btnSaveSeatingPlan As System.Windows.Forms.Button
    Friend WithEvents lblTopTbl As System.Windows.Forms.Label
    Friend WithEvents lblTbl4 As System.Windows.Forms.Label
    Friend WithEvents lblTbl3 As System.Windows.Forms.Label
    Friend WithEvents lblTbl2 As System.Windows.Forms.Label
    Friend WithEvents lblTbl1 As System.Windows.Forms.Label
    Friend WithEvents lblTbl19 As System.Windows.Forms.Label
    Friend WithEvents lblTbl18 As System.Windows.Forms.Label
    Friend WithEvents lblTbl17 As System.Windows.Forms.Label
    Friend WithEvents lblTbl16 As System.Windows.Forms.Label
    Friend WithEvents lblTbl15 As System.Windows.Forms.Label
    Friend WithEvents lblTbl14 As System.Windows.Forms.Label
    Friend WithEvents lblTbl13 As System.Windows.Forms.Label
    Friend WithEvents lblTbl12 As System.Windows.Forms.Label
    Friend WithEvents lblTbl11 As System.Windows.Forms.Label
    Friend WithEvents lblTbl10 As System.Windows.Forms.Label
    Friend WithEvents lblTbl9 As System.Windows.Forms.Label
    Friend WithEvents lblTbl8 As System.Windows.Forms.Label
    Friend WithEvents lblTbl7 As System.Windows.Forms.Label
    Friend WithEvents lblTbl6 As System.Windows.Forms.Label
    Friend WithEvents lblTbl5 As System.Windows.Forms.Label
    Friend WithEvents lblGuestsPerTable As System.Windows.Forms.Label
    Friend WithEvents lblNosTables As System.Windows.Forms.Label
    Friend WithEvents radTable As System.Windows.Forms.RadioButton
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents cboTable As System.Windows.Forms.ComboBox
    Friend WithEvents cboRSVP As System.Windows.Forms.ComboBox
    Friend WithEvents cboInv As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblUnseatedGuests As System.Windows.Forms.Label
    Friend WithEvents radAllguestnotes As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkHeadofFamily As System.Windows.Forms.CheckBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txtAltTel As System.Windows.Forms.TextBox
End Class
