Partial Class frmHoneymoon
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHoneymoon))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picBoxHELP = New System.Windows.Forms.PictureBox()
        Me.lblWeddingDate = New System.Windows.Forms.Label()
        Me.lblBrideGroom = New System.Windows.Forms.Label()
        Me.btnMainMenu2 = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnMainMenu4 = New System.Windows.Forms.Button()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.btnSaveNotes = New System.Windows.Forms.Button()
        Me.btnBack3 = New System.Windows.Forms.Button()
        Me.btnPrintNotes = New System.Windows.Forms.Button()
        Me.btnMainMenu5 = New System.Windows.Forms.Button()
        Me.btnBack4 = New System.Windows.Forms.Button()
        Me.txtDocDes = New System.Windows.Forms.TextBox()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.btnSaveDoc = New System.Windows.Forms.Button()
        Me.btnDeleteDoc = New System.Windows.Forms.Button()
        Me.btnViewDoc = New System.Windows.Forms.Button()
        Me.btnMainMenu = New System.Windows.Forms.Button()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.btnAttFil = New System.Windows.Forms.Button()
        Me.btnSuppliers = New System.Windows.Forms.Button()
        Me.btnCosts = New System.Windows.Forms.Button()
        Me.btnNot = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.cboSupplier = New System.Windows.Forms.ComboBox()
        Me.pnlReports = New System.Windows.Forms.Panel()
        Me.rad3 = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.rad1 = New System.Windows.Forms.RadioButton()
        Me.rad2 = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlNotes = New System.Windows.Forms.Panel()
        Me.lblSupNam = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.pnlAttach = New System.Windows.Forms.Panel()
        Me.btnSelectFile = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.grdDocs = New System.Windows.Forms.DataGridView()
        Me.lblSupNam2 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlToDoItem = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.txtVisaDet = New System.Windows.Forms.TextBox()
        Me.chkVisa = New System.Windows.Forms.CheckBox()
        Me.datBkCon = New System.Windows.Forms.DateTimePicker()
        Me.chkBkCon = New System.Windows.Forms.CheckBox()
        Me.lblBkCon = New System.Windows.Forms.Label()
        Me.datInDepDat = New System.Windows.Forms.DateTimePicker()
        Me.chkInDepDat = New System.Windows.Forms.CheckBox()
        Me.datOutDepDat = New System.Windows.Forms.DateTimePicker()
        Me.chkOutDepDat = New System.Windows.Forms.CheckBox()
        Me.txtIns = New System.Windows.Forms.TextBox()
        Me.txtCurReq = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtWhatVac = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.datRetDat = New System.Windows.Forms.DateTimePicker()
        Me.chkRetDat = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.datDepDat = New System.Windows.Forms.DateTimePicker()
        Me.chkDepDat = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtInDepTim = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtOutDepTim = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtInTerm = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtOutTerm = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtInAirport = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtOutAirport = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtInAirline = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtOutAirline = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtInFltNum = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtOutFltNum = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtInsPolNum = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtBkRef = New System.Windows.Forms.TextBox()
        Me.txtDest = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.datVacDat2 = New System.Windows.Forms.DateTimePicker()
        Me.chkVacDat2 = New System.Windows.Forms.CheckBox()
        Me.lblVacDat2 = New System.Windows.Forms.Label()
        Me.datVacDat = New System.Windows.Forms.DateTimePicker()
        Me.chkVacDat = New System.Windows.Forms.CheckBox()
        Me.lblVacDat = New System.Windows.Forms.Label()
        Me.datOrdDat = New System.Windows.Forms.DateTimePicker()
        Me.chkOrdDat = New System.Windows.Forms.CheckBox()
        Me.lblOrdDat = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoxHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlReports.SuspendLayout()
        Me.pnlNotes.SuspendLayout()
        Me.pnlAttach.SuspendLayout()
        CType(Me.grdDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlToDoItem.SuspendLayout()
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
        Me.btnMainMenu2.Text = "Return to To List"
        Me.btnMainMenu2.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(667, 500)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(150, 50)
        Me.btnPrint.TabIndex = 48
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(823, 500)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(150, 50)
        Me.btnBack.TabIndex = 49
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnMainMenu4
        '
        Me.btnMainMenu4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainMenu4.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu4.Name = "btnMainMenu4"
        Me.btnMainMenu4.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu4.TabIndex = 87
        Me.btnMainMenu4.Text = "Return to To Do List"
        Me.btnMainMenu4.UseVisualStyleBackColor = True
        '
        'txtNotes
        '
        Me.txtNotes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.Location = New System.Drawing.Point(137, 128)
        Me.txtNotes.MaxLength = 65000
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(705, 326)
        Me.txtNotes.TabIndex = 79
        '
        'btnSaveNotes
        '
        Me.btnSaveNotes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveNotes.ForeColor = System.Drawing.Color.Purple
        Me.btnSaveNotes.Image = My.Resources.Resources._1save
        Me.btnSaveNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveNotes.Location = New System.Drawing.Point(667, 500)
        Me.btnSaveNotes.Name = "btnSaveNotes"
        Me.btnSaveNotes.Size = New System.Drawing.Size(150, 45)
        Me.btnSaveNotes.TabIndex = 57
        Me.btnSaveNotes.Text = "Save"
        Me.btnSaveNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveNotes.UseVisualStyleBackColor = True
        '
        'btnBack3
        '
        Me.btnBack3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack3.Location = New System.Drawing.Point(823, 500)
        Me.btnBack3.Name = "btnBack3"
        Me.btnBack3.Size = New System.Drawing.Size(150, 45)
        Me.btnBack3.TabIndex = 53
        Me.btnBack3.Text = "Back"
        Me.btnBack3.UseVisualStyleBackColor = True
        '
        'btnPrintNotes
        '
        Me.btnPrintNotes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintNotes.Location = New System.Drawing.Point(511, 500)
        Me.btnPrintNotes.Name = "btnPrintNotes"
        Me.btnPrintNotes.Size = New System.Drawing.Size(150, 45)
        Me.btnPrintNotes.TabIndex = 88
        Me.btnPrintNotes.Text = "Print"
        Me.btnPrintNotes.UseVisualStyleBackColor = True
        '
        'btnMainMenu5
        '
        Me.btnMainMenu5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainMenu5.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu5.Name = "btnMainMenu5"
        Me.btnMainMenu5.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu5.TabIndex = 87
        Me.btnMainMenu5.Text = "Return to To Do List"
        Me.btnMainMenu5.UseVisualStyleBackColor = True
        '
        'btnBack4
        '
        Me.btnBack4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack4.Location = New System.Drawing.Point(823, 500)
        Me.btnBack4.Name = "btnBack4"
        Me.btnBack4.Size = New System.Drawing.Size(150, 50)
        Me.btnBack4.TabIndex = 53
        Me.btnBack4.Text = "Back"
        Me.btnBack4.UseVisualStyleBackColor = True
        '
        'txtDocDes
        '
        Me.txtDocDes.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocDes.Location = New System.Drawing.Point(176, 163)
        Me.txtDocDes.MaxLength = 255
        Me.txtDocDes.Multiline = True
        Me.txtDocDes.Name = "txtDocDes"
        Me.txtDocDes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDocDes.Size = New System.Drawing.Size(741, 55)
        Me.txtDocDes.TabIndex = 94
        '
        'txtFilePath
        '
        Me.txtFilePath.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilePath.Location = New System.Drawing.Point(176, 125)
        Me.txtFilePath.MaxLength = 100
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(741, 32)
        Me.txtFilePath.TabIndex = 93
        '
        'btnSaveDoc
        '
        Me.btnSaveDoc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveDoc.Location = New System.Drawing.Point(174, 224)
        Me.btnSaveDoc.Name = "btnSaveDoc"
        Me.btnSaveDoc.Size = New System.Drawing.Size(150, 25)
        Me.btnSaveDoc.TabIndex = 96
        Me.btnSaveDoc.Text = "Save Document"
        Me.btnSaveDoc.UseVisualStyleBackColor = True
        '
        'btnDeleteDoc
        '
        Me.btnDeleteDoc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteDoc.Location = New System.Drawing.Point(470, 224)
        Me.btnDeleteDoc.Name = "btnDeleteDoc"
        Me.btnDeleteDoc.Size = New System.Drawing.Size(150, 25)
        Me.btnDeleteDoc.TabIndex = 97
        Me.btnDeleteDoc.Text = "Delete Document"
        Me.btnDeleteDoc.UseVisualStyleBackColor = True
        '
        'btnViewDoc
        '
        Me.btnViewDoc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDoc.Location = New System.Drawing.Point(766, 224)
        Me.btnViewDoc.Name = "btnViewDoc"
        Me.btnViewDoc.Size = New System.Drawing.Size(150, 25)
        Me.btnViewDoc.TabIndex = 98
        Me.btnViewDoc.Text = "View Document"
        Me.btnViewDoc.UseVisualStyleBackColor = True
        '
        'btnMainMenu
        '
        Me.btnMainMenu.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMainMenu.Location = New System.Drawing.Point(3, 3)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(200, 25)
        Me.btnMainMenu.TabIndex = 54
        Me.btnMainMenu.TabStop = False
        Me.btnMainMenu.Text = "Return to To Do List"
        Me.btnMainMenu.UseVisualStyleBackColor = True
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
        'btnAttFil
        '
        Me.btnAttFil.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAttFil.Location = New System.Drawing.Point(3, 57)
        Me.btnAttFil.Name = "btnAttFil"
        Me.btnAttFil.Size = New System.Drawing.Size(200, 25)
        Me.btnAttFil.TabIndex = 60
        Me.btnAttFil.TabStop = False
        Me.btnAttFil.Text = "Attached Files"
        Me.btnAttFil.UseVisualStyleBackColor = True
        '
        'btnSuppliers
        '
        Me.btnSuppliers.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSuppliers.Location = New System.Drawing.Point(758, 3)
        Me.btnSuppliers.Name = "btnSuppliers"
        Me.btnSuppliers.Size = New System.Drawing.Size(200, 25)
        Me.btnSuppliers.TabIndex = 61
        Me.btnSuppliers.TabStop = False
        Me.btnSuppliers.Text = "Suppliers"
        Me.btnSuppliers.UseVisualStyleBackColor = True
        '
        'btnCosts
        '
        Me.btnCosts.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCosts.Location = New System.Drawing.Point(758, 30)
        Me.btnCosts.Name = "btnCosts"
        Me.btnCosts.Size = New System.Drawing.Size(200, 25)
        Me.btnCosts.TabIndex = 62
        Me.btnCosts.TabStop = False
        Me.btnCosts.Text = "Costs"
        Me.btnCosts.UseVisualStyleBackColor = True
        '
        'btnNot
        '
        Me.btnNot.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNot.Location = New System.Drawing.Point(758, 57)
        Me.btnNot.Name = "btnNot"
        Me.btnNot.Size = New System.Drawing.Size(200, 25)
        Me.btnNot.TabIndex = 64
        Me.btnNot.TabStop = False
        Me.btnNot.Text = "Notes"
        Me.btnNot.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Purple
        Me.btnSave.Image = My.Resources.Resources._1save
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.Location = New System.Drawing.Point(801, 709)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(150, 45)
        Me.btnSave.TabIndex = 67
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cboSupplier
        '
        Me.cboSupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSupplier.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSupplier.FormattingEnabled = True
        Me.cboSupplier.Location = New System.Drawing.Point(374, 93)
        Me.cboSupplier.Name = "cboSupplier"
        Me.cboSupplier.Size = New System.Drawing.Size(440, 26)
        Me.cboSupplier.TabIndex = 1
        '
        'pnlReports
        '
        Me.pnlReports.AutoSize = True
        Me.pnlReports.Controls.Add(Me.rad3)
        Me.pnlReports.Controls.Add(Me.Label23)
        Me.pnlReports.Controls.Add(Me.rad1)
        Me.pnlReports.Controls.Add(Me.rad2)
        Me.pnlReports.Controls.Add(Me.Label8)
        Me.pnlReports.Controls.Add(Me.Label5)
        Me.pnlReports.Controls.Add(Me.btnBack)
        Me.pnlReports.Controls.Add(Me.btnPrint)
        Me.pnlReports.Controls.Add(Me.btnMainMenu2)
        Me.pnlReports.Controls.Add(Me.Label3)
        Me.pnlReports.Location = New System.Drawing.Point(5, 90)
        Me.pnlReports.Name = "pnlReports"
        Me.pnlReports.Size = New System.Drawing.Size(979, 581)
        Me.pnlReports.TabIndex = 50
        Me.pnlReports.Visible = False
        '
        'rad3
        '
        Me.rad3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad3.Location = New System.Drawing.Point(640, 199)
        Me.rad3.Name = "rad3"
        Me.rad3.Size = New System.Drawing.Size(20, 20)
        Me.rad3.TabIndex = 75
        Me.rad3.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(319, 196)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(306, 27)
        Me.Label23.TabIndex = 74
        Me.Label23.Text = "Information, costs and notes"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rad1
        '
        Me.rad1.Checked = True
        Me.rad1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad1.Location = New System.Drawing.Point(640, 133)
        Me.rad1.Name = "rad1"
        Me.rad1.Size = New System.Drawing.Size(20, 20)
        Me.rad1.TabIndex = 73
        Me.rad1.TabStop = True
        Me.rad1.UseVisualStyleBackColor = True
        '
        'rad2
        '
        Me.rad2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad2.Location = New System.Drawing.Point(640, 166)
        Me.rad2.Name = "rad2"
        Me.rad2.Size = New System.Drawing.Size(20, 20)
        Me.rad2.TabIndex = 72
        Me.rad2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(319, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(306, 27)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "Information, supplier info and notes"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(319, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(306, 27)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Information and notes"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(166, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(646, 73)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Honeymoon Reports"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlNotes
        '
        Me.pnlNotes.AutoSize = True
        Me.pnlNotes.Controls.Add(Me.lblSupNam)
        Me.pnlNotes.Controls.Add(Me.btnPrintNotes)
        Me.pnlNotes.Controls.Add(Me.btnMainMenu4)
        Me.pnlNotes.Controls.Add(Me.txtNotes)
        Me.pnlNotes.Controls.Add(Me.Label29)
        Me.pnlNotes.Controls.Add(Me.btnSaveNotes)
        Me.pnlNotes.Controls.Add(Me.btnBack3)
        Me.pnlNotes.Controls.Add(Me.Label30)
        Me.pnlNotes.Location = New System.Drawing.Point(5, 90)
        Me.pnlNotes.Name = "pnlNotes"
        Me.pnlNotes.Size = New System.Drawing.Size(979, 581)
        Me.pnlNotes.TabIndex = 53
        '
        'lblSupNam
        '
        Me.lblSupNam.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupNam.ForeColor = System.Drawing.Color.Black
        Me.lblSupNam.Location = New System.Drawing.Point(131, 79)
        Me.lblSupNam.Name = "lblSupNam"
        Me.lblSupNam.Size = New System.Drawing.Size(717, 43)
        Me.lblSupNam.TabIndex = 89
        Me.lblSupNam.Text = "Honeymoon"
        Me.lblSupNam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(19, 513)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(490, 25)
        Me.Label29.TabIndex = 58
        Me.Label29.Text = "Enter your Notes, and then click on Save"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(131, 12)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(717, 73)
        Me.Label30.TabIndex = 50
        Me.Label30.Text = "To Do List Notes"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAttach
        '
        Me.pnlAttach.AutoSize = True
        Me.pnlAttach.Controls.Add(Me.btnViewDoc)
        Me.pnlAttach.Controls.Add(Me.btnDeleteDoc)
        Me.pnlAttach.Controls.Add(Me.btnSaveDoc)
        Me.pnlAttach.Controls.Add(Me.btnSelectFile)
        Me.pnlAttach.Controls.Add(Me.Label20)
        Me.pnlAttach.Controls.Add(Me.txtDocDes)
        Me.pnlAttach.Controls.Add(Me.Label21)
        Me.pnlAttach.Controls.Add(Me.txtFilePath)
        Me.pnlAttach.Controls.Add(Me.grdDocs)
        Me.pnlAttach.Controls.Add(Me.lblSupNam2)
        Me.pnlAttach.Controls.Add(Me.btnMainMenu5)
        Me.pnlAttach.Controls.Add(Me.btnBack4)
        Me.pnlAttach.Controls.Add(Me.Label22)
        Me.pnlAttach.Location = New System.Drawing.Point(5, 90)
        Me.pnlAttach.Name = "pnlAttach"
        Me.pnlAttach.Size = New System.Drawing.Size(979, 560)
        Me.pnlAttach.TabIndex = 54
        '
        'btnSelectFile
        '
        Me.btnSelectFile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectFile.Location = New System.Drawing.Point(927, 125)
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.Size = New System.Drawing.Size(32, 32)
        Me.btnSelectFile.TabIndex = 95
        Me.btnSelectFile.Text = "..."
        Me.btnSelectFile.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(19, 166)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(116, 24)
        Me.Label20.TabIndex = 92
        Me.Label20.Text = "Description"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(19, 128)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 24)
        Me.Label21.TabIndex = 91
        Me.Label21.Text = "File name"
        '
        'grdDocs
        '
        Me.grdDocs.AllowUserToAddRows = False
        Me.grdDocs.AllowUserToDeleteRows = False
        Me.grdDocs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdDocs.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdDocs.ColumnHeadersHeight = 26
        Me.grdDocs.Location = New System.Drawing.Point(19, 273)
        Me.grdDocs.MultiSelect = False
        Me.grdDocs.Name = "grdDocs"
        Me.grdDocs.ReadOnly = True
        Me.grdDocs.Size = New System.Drawing.Size(940, 217)
        Me.grdDocs.TabIndex = 90
        '
        'lblSupNam2
        '
        Me.lblSupNam2.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupNam2.ForeColor = System.Drawing.Color.Black
        Me.lblSupNam2.Location = New System.Drawing.Point(131, 79)
        Me.lblSupNam2.Name = "lblSupNam2"
        Me.lblSupNam2.Size = New System.Drawing.Size(717, 43)
        Me.lblSupNam2.TabIndex = 89
        Me.lblSupNam2.Text = "Honeymoon"
        Me.lblSupNam2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(131, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(717, 73)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Attached Files"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(217, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(545, 73)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Honeymoon"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlToDoItem
        '
        Me.pnlToDoItem.AutoScroll = True
        Me.pnlToDoItem.AutoSize = True
        Me.pnlToDoItem.Controls.Add(Me.btnDelete)
        Me.pnlToDoItem.Controls.Add(Me.btnCancel)
        Me.pnlToDoItem.Controls.Add(Me.btnUpdate)
        Me.pnlToDoItem.Controls.Add(Me.txtVisaDet)
        Me.pnlToDoItem.Controls.Add(Me.chkVisa)
        Me.pnlToDoItem.Controls.Add(Me.datBkCon)
        Me.pnlToDoItem.Controls.Add(Me.chkBkCon)
        Me.pnlToDoItem.Controls.Add(Me.lblBkCon)
        Me.pnlToDoItem.Controls.Add(Me.datInDepDat)
        Me.pnlToDoItem.Controls.Add(Me.chkInDepDat)
        Me.pnlToDoItem.Controls.Add(Me.datOutDepDat)
        Me.pnlToDoItem.Controls.Add(Me.chkOutDepDat)
        Me.pnlToDoItem.Controls.Add(Me.txtIns)
        Me.pnlToDoItem.Controls.Add(Me.txtCurReq)
        Me.pnlToDoItem.Controls.Add(Me.Label44)
        Me.pnlToDoItem.Controls.Add(Me.Label45)
        Me.pnlToDoItem.Controls.Add(Me.txtWhatVac)
        Me.pnlToDoItem.Controls.Add(Me.Label42)
        Me.pnlToDoItem.Controls.Add(Me.Label43)
        Me.pnlToDoItem.Controls.Add(Me.datRetDat)
        Me.pnlToDoItem.Controls.Add(Me.chkRetDat)
        Me.pnlToDoItem.Controls.Add(Me.Label9)
        Me.pnlToDoItem.Controls.Add(Me.datDepDat)
        Me.pnlToDoItem.Controls.Add(Me.chkDepDat)
        Me.pnlToDoItem.Controls.Add(Me.Label13)
        Me.pnlToDoItem.Controls.Add(Me.txtInDepTim)
        Me.pnlToDoItem.Controls.Add(Me.Label36)
        Me.pnlToDoItem.Controls.Add(Me.txtOutDepTim)
        Me.pnlToDoItem.Controls.Add(Me.Label37)
        Me.pnlToDoItem.Controls.Add(Me.Label38)
        Me.pnlToDoItem.Controls.Add(Me.Label39)
        Me.pnlToDoItem.Controls.Add(Me.txtInTerm)
        Me.pnlToDoItem.Controls.Add(Me.Label40)
        Me.pnlToDoItem.Controls.Add(Me.txtOutTerm)
        Me.pnlToDoItem.Controls.Add(Me.Label41)
        Me.pnlToDoItem.Controls.Add(Me.txtInAirport)
        Me.pnlToDoItem.Controls.Add(Me.Label34)
        Me.pnlToDoItem.Controls.Add(Me.txtOutAirport)
        Me.pnlToDoItem.Controls.Add(Me.Label35)
        Me.pnlToDoItem.Controls.Add(Me.txtInAirline)
        Me.pnlToDoItem.Controls.Add(Me.Label32)
        Me.pnlToDoItem.Controls.Add(Me.txtOutAirline)
        Me.pnlToDoItem.Controls.Add(Me.Label33)
        Me.pnlToDoItem.Controls.Add(Me.txtInFltNum)
        Me.pnlToDoItem.Controls.Add(Me.Label31)
        Me.pnlToDoItem.Controls.Add(Me.Label18)
        Me.pnlToDoItem.Controls.Add(Me.txtOutFltNum)
        Me.pnlToDoItem.Controls.Add(Me.Label16)
        Me.pnlToDoItem.Controls.Add(Me.txtInsPolNum)
        Me.pnlToDoItem.Controls.Add(Me.Label14)
        Me.pnlToDoItem.Controls.Add(Me.txtBkRef)
        Me.pnlToDoItem.Controls.Add(Me.txtDest)
        Me.pnlToDoItem.Controls.Add(Me.Label6)
        Me.pnlToDoItem.Controls.Add(Me.datVacDat2)
        Me.pnlToDoItem.Controls.Add(Me.chkVacDat2)
        Me.pnlToDoItem.Controls.Add(Me.lblVacDat2)
        Me.pnlToDoItem.Controls.Add(Me.datVacDat)
        Me.pnlToDoItem.Controls.Add(Me.chkVacDat)
        Me.pnlToDoItem.Controls.Add(Me.lblVacDat)
        Me.pnlToDoItem.Controls.Add(Me.datOrdDat)
        Me.pnlToDoItem.Controls.Add(Me.chkOrdDat)
        Me.pnlToDoItem.Controls.Add(Me.lblOrdDat)
        Me.pnlToDoItem.Controls.Add(Me.Label10)
        Me.pnlToDoItem.Controls.Add(Me.Label19)
        Me.pnlToDoItem.Controls.Add(Me.cboSupplier)
        Me.pnlToDoItem.Controls.Add(Me.btnSave)
        Me.pnlToDoItem.Controls.Add(Me.btnNot)
        Me.pnlToDoItem.Controls.Add(Me.btnCosts)
        Me.pnlToDoItem.Controls.Add(Me.btnSuppliers)
        Me.pnlToDoItem.Controls.Add(Me.btnAttFil)
        Me.pnlToDoItem.Controls.Add(Me.btnReports)
        Me.pnlToDoItem.Controls.Add(Me.btnMainMenu)
        Me.pnlToDoItem.Controls.Add(Me.Label1)
        Me.pnlToDoItem.Location = New System.Drawing.Point(5, 90)
        Me.pnlToDoItem.Name = "pnlToDoItem"
        Me.pnlToDoItem.Size = New System.Drawing.Size(979, 808)
        Me.pnlToDoItem.TabIndex = 51
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Image = My.Resources.Resources._1delete
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.Location = New System.Drawing.Point(801, 760)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(150, 45)
        Me.btnDelete.TabIndex = 179
        Me.btnDelete.TabStop = False
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Image = My.Resources.Resources._1cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.Location = New System.Drawing.Point(801, 760)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(150, 45)
        Me.btnCancel.TabIndex = 178
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUpdate.Image = My.Resources.Resources._1update
        Me.btnUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpdate.Location = New System.Drawing.Point(801, 708)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(150, 45)
        Me.btnUpdate.TabIndex = 177
        Me.btnUpdate.TabStop = False
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'txtVisaDet
        '
        Me.txtVisaDet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisaDet.Location = New System.Drawing.Point(374, 223)
        Me.txtVisaDet.MaxLength = 50
        Me.txtVisaDet.Name = "txtVisaDet"
        Me.txtVisaDet.Size = New System.Drawing.Size(440, 26)
        Me.txtVisaDet.TabIndex = 9
        '
        'chkVisa
        '
        Me.chkVisa.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVisa.Location = New System.Drawing.Point(347, 226)
        Me.chkVisa.Name = "chkVisa"
        Me.chkVisa.Size = New System.Drawing.Size(32, 20)
        Me.chkVisa.TabIndex = 8
        Me.chkVisa.UseVisualStyleBackColor = True
        '
        'datBkCon
        '
        Me.datBkCon.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datBkCon.CustomFormat = "dd/mm/yyyy"
        Me.datBkCon.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datBkCon.Location = New System.Drawing.Point(503, 587)
        Me.datBkCon.Name = "datBkCon"
        Me.datBkCon.Size = New System.Drawing.Size(250, 26)
        Me.datBkCon.TabIndex = 29
        Me.datBkCon.Visible = False
        '
        'chkBkCon
        '
        Me.chkBkCon.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBkCon.Location = New System.Drawing.Point(477, 590)
        Me.chkBkCon.Name = "chkBkCon"
        Me.chkBkCon.Size = New System.Drawing.Size(32, 20)
        Me.chkBkCon.TabIndex = 28
        Me.chkBkCon.UseVisualStyleBackColor = True
        '
        'lblBkCon
        '
        Me.lblBkCon.AutoSize = True
        Me.lblBkCon.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBkCon.Location = New System.Drawing.Point(226, 591)
        Me.lblBkCon.Name = "lblBkCon"
        Me.lblBkCon.Size = New System.Drawing.Size(99, 18)
        Me.lblBkCon.TabIndex = 176
        Me.lblBkCon.Text = "Date booked"
        '
        'datInDepDat
        '
        Me.datInDepDat.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInDepDat.CustomFormat = "dd/mm/yyyy"
        Me.datInDepDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInDepDat.Location = New System.Drawing.Point(667, 509)
        Me.datInDepDat.Name = "datInDepDat"
        Me.datInDepDat.Size = New System.Drawing.Size(250, 26)
        Me.datInDepDat.TabIndex = 26
        Me.datInDepDat.Visible = False
        '
        'chkInDepDat
        '
        Me.chkInDepDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInDepDat.Location = New System.Drawing.Point(641, 512)
        Me.chkInDepDat.Name = "chkInDepDat"
        Me.chkInDepDat.Size = New System.Drawing.Size(32, 20)
        Me.chkInDepDat.TabIndex = 25
        Me.chkInDepDat.UseVisualStyleBackColor = True
        '
        'datOutDepDat
        '
        Me.datOutDepDat.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datOutDepDat.CustomFormat = "dd/mm/yyyy"
        Me.datOutDepDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datOutDepDat.Location = New System.Drawing.Point(193, 509)
        Me.datOutDepDat.Name = "datOutDepDat"
        Me.datOutDepDat.Size = New System.Drawing.Size(250, 26)
        Me.datOutDepDat.TabIndex = 19
        Me.datOutDepDat.Visible = False
        '
        'chkOutDepDat
        '
        Me.chkOutDepDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOutDepDat.Location = New System.Drawing.Point(167, 512)
        Me.chkOutDepDat.Name = "chkOutDepDat"
        Me.chkOutDepDat.Size = New System.Drawing.Size(32, 20)
        Me.chkOutDepDat.TabIndex = 18
        Me.chkOutDepDat.UseVisualStyleBackColor = True
        '
        'txtIns
        '
        Me.txtIns.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIns.Location = New System.Drawing.Point(374, 301)
        Me.txtIns.MaxLength = 50
        Me.txtIns.Name = "txtIns"
        Me.txtIns.Size = New System.Drawing.Size(440, 26)
        Me.txtIns.TabIndex = 12
        '
        'txtCurReq
        '
        Me.txtCurReq.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurReq.Location = New System.Drawing.Point(374, 275)
        Me.txtCurReq.MaxLength = 50
        Me.txtCurReq.Name = "txtCurReq"
        Me.txtCurReq.Size = New System.Drawing.Size(440, 26)
        Me.txtCurReq.TabIndex = 11
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(166, 306)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(188, 18)
        Me.Label44.TabIndex = 169
        Me.Label44.Text = "Travel insurance company"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(166, 280)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(186, 18)
        Me.Label45.TabIndex = 168
        Me.Label45.Text = "Foreign currency required"
        '
        'txtWhatVac
        '
        Me.txtWhatVac.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWhatVac.Location = New System.Drawing.Point(374, 249)
        Me.txtWhatVac.MaxLength = 50
        Me.txtWhatVac.Name = "txtWhatVac"
        Me.txtWhatVac.Size = New System.Drawing.Size(440, 26)
        Me.txtWhatVac.TabIndex = 10
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(166, 254)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(162, 18)
        Me.Label42.TabIndex = 165
        Me.Label42.Text = "Required vaccinations"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(166, 228)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(121, 18)
        Me.Label43.TabIndex = 164
        Me.Label43.Text = "Visa information"
        '
        'datRetDat
        '
        Me.datRetDat.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datRetDat.CustomFormat = "dd/mm/yyyy"
        Me.datRetDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datRetDat.Location = New System.Drawing.Point(374, 197)
        Me.datRetDat.Name = "datRetDat"
        Me.datRetDat.Size = New System.Drawing.Size(250, 26)
        Me.datRetDat.TabIndex = 7
        Me.datRetDat.Visible = False
        '
        'chkRetDat
        '
        Me.chkRetDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRetDat.Location = New System.Drawing.Point(347, 200)
        Me.chkRetDat.Name = "chkRetDat"
        Me.chkRetDat.Size = New System.Drawing.Size(32, 20)
        Me.chkRetDat.TabIndex = 6
        Me.chkRetDat.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(166, 202)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 18)
        Me.Label9.TabIndex = 161
        Me.Label9.Text = "Return date"
        '
        'datDepDat
        '
        Me.datDepDat.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDepDat.CustomFormat = "dd/mm/yyyy"
        Me.datDepDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDepDat.Location = New System.Drawing.Point(374, 171)
        Me.datDepDat.Name = "datDepDat"
        Me.datDepDat.Size = New System.Drawing.Size(250, 26)
        Me.datDepDat.TabIndex = 5
        Me.datDepDat.Visible = False
        '
        'chkDepDat
        '
        Me.chkDepDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDepDat.Location = New System.Drawing.Point(347, 174)
        Me.chkDepDat.Name = "chkDepDat"
        Me.chkDepDat.Size = New System.Drawing.Size(32, 20)
        Me.chkDepDat.TabIndex = 4
        Me.chkDepDat.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(166, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 18)
        Me.Label13.TabIndex = 158
        Me.Label13.Text = "Departure date"
        '
        'txtInDepTim
        '
        Me.txtInDepTim.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInDepTim.Location = New System.Drawing.Point(667, 536)
        Me.txtInDepTim.MaxLength = 5
        Me.txtInDepTim.Name = "txtInDepTim"
        Me.txtInDepTim.Size = New System.Drawing.Size(120, 26)
        Me.txtInDepTim.TabIndex = 27
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(521, 539)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(86, 18)
        Me.Label36.TabIndex = 155
        Me.Label36.Text = "Arrival time"
        '
        'txtOutDepTim
        '
        Me.txtOutDepTim.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutDepTim.Location = New System.Drawing.Point(193, 536)
        Me.txtOutDepTim.MaxLength = 5
        Me.txtOutDepTim.Name = "txtOutDepTim"
        Me.txtOutDepTim.Size = New System.Drawing.Size(120, 26)
        Me.txtOutDepTim.TabIndex = 20
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(38, 539)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(112, 18)
        Me.Label37.TabIndex = 152
        Me.Label37.Text = "Departure time"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(521, 512)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(87, 18)
        Me.Label38.TabIndex = 149
        Me.Label38.Text = "Arrival date"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(38, 512)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(113, 18)
        Me.Label39.TabIndex = 146
        Me.Label39.Text = "Departure date"
        '
        'txtInTerm
        '
        Me.txtInTerm.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInTerm.Location = New System.Drawing.Point(667, 482)
        Me.txtInTerm.MaxLength = 50
        Me.txtInTerm.Name = "txtInTerm"
        Me.txtInTerm.Size = New System.Drawing.Size(268, 26)
        Me.txtInTerm.TabIndex = 24
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(521, 485)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(68, 18)
        Me.Label40.TabIndex = 143
        Me.Label40.Text = "Terminal"
        '
        'txtOutTerm
        '
        Me.txtOutTerm.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutTerm.Location = New System.Drawing.Point(193, 482)
        Me.txtOutTerm.MaxLength = 50
        Me.txtOutTerm.Name = "txtOutTerm"
        Me.txtOutTerm.Size = New System.Drawing.Size(268, 26)
        Me.txtOutTerm.TabIndex = 17
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(38, 485)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(68, 18)
        Me.Label41.TabIndex = 140
        Me.Label41.Text = "Terminal"
        '
        'txtInAirport
        '
        Me.txtInAirport.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInAirport.Location = New System.Drawing.Point(667, 454)
        Me.txtInAirport.MaxLength = 50
        Me.txtInAirport.Name = "txtInAirport"
        Me.txtInAirport.Size = New System.Drawing.Size(268, 26)
        Me.txtInAirport.TabIndex = 23
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(521, 457)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 18)
        Me.Label34.TabIndex = 137
        Me.Label34.Text = "Airport"
        '
        'txtOutAirport
        '
        Me.txtOutAirport.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutAirport.Location = New System.Drawing.Point(193, 454)
        Me.txtOutAirport.MaxLength = 50
        Me.txtOutAirport.Name = "txtOutAirport"
        Me.txtOutAirport.Size = New System.Drawing.Size(268, 26)
        Me.txtOutAirport.TabIndex = 16
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(38, 457)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(55, 18)
        Me.Label35.TabIndex = 134
        Me.Label35.Text = "Airport"
        '
        'txtInAirline
        '
        Me.txtInAirline.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInAirline.Location = New System.Drawing.Point(667, 427)
        Me.txtInAirline.MaxLength = 50
        Me.txtInAirline.Name = "txtInAirline"
        Me.txtInAirline.Size = New System.Drawing.Size(268, 26)
        Me.txtInAirline.TabIndex = 22
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(521, 430)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 18)
        Me.Label32.TabIndex = 131
        Me.Label32.Text = "Airline"
        '
        'txtOutAirline
        '
        Me.txtOutAirline.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutAirline.Location = New System.Drawing.Point(193, 427)
        Me.txtOutAirline.MaxLength = 50
        Me.txtOutAirline.Name = "txtOutAirline"
        Me.txtOutAirline.Size = New System.Drawing.Size(268, 26)
        Me.txtOutAirline.TabIndex = 15
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(38, 430)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(52, 18)
        Me.Label33.TabIndex = 128
        Me.Label33.Text = "Airline"
        '
        'txtInFltNum
        '
        Me.txtInFltNum.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInFltNum.Location = New System.Drawing.Point(667, 400)
        Me.txtInFltNum.MaxLength = 50
        Me.txtInFltNum.Name = "txtInFltNum"
        Me.txtInFltNum.Size = New System.Drawing.Size(268, 26)
        Me.txtInFltNum.TabIndex = 21
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(521, 403)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(123, 18)
        Me.Label31.TabIndex = 123
        Me.Label31.Text = "Inbound flight no."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(166, 368)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(143, 19)
        Me.Label18.TabIndex = 121
        Me.Label18.Text = "Flight Information"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtOutFltNum
        '
        Me.txtOutFltNum.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutFltNum.Location = New System.Drawing.Point(193, 400)
        Me.txtOutFltNum.MaxLength = 50
        Me.txtOutFltNum.Name = "txtOutFltNum"
        Me.txtOutFltNum.Size = New System.Drawing.Size(268, 26)
        Me.txtOutFltNum.TabIndex = 14
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(38, 403)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(136, 18)
        Me.Label16.TabIndex = 118
        Me.Label16.Text = "Outbound flight no."
        '
        'txtInsPolNum
        '
        Me.txtInsPolNum.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInsPolNum.Location = New System.Drawing.Point(374, 327)
        Me.txtInsPolNum.MaxLength = 50
        Me.txtInsPolNum.Name = "txtInsPolNum"
        Me.txtInsPolNum.Size = New System.Drawing.Size(440, 26)
        Me.txtInsPolNum.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(166, 332)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 18)
        Me.Label14.TabIndex = 109
        Me.Label14.Text = "Policy number"
        '
        'txtBkRef
        '
        Me.txtBkRef.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBkRef.Location = New System.Drawing.Point(374, 145)
        Me.txtBkRef.MaxLength = 50
        Me.txtBkRef.Name = "txtBkRef"
        Me.txtBkRef.Size = New System.Drawing.Size(440, 26)
        Me.txtBkRef.TabIndex = 3
        '
        'txtDest
        '
        Me.txtDest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDest.Location = New System.Drawing.Point(374, 119)
        Me.txtDest.MaxLength = 255
        Me.txtDest.Name = "txtDest"
        Me.txtDest.Size = New System.Drawing.Size(440, 26)
        Me.txtDest.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(166, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 18)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "Booking reference"
        '
        'datVacDat2
        '
        Me.datVacDat2.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datVacDat2.CustomFormat = "dd/mm/yyyy"
        Me.datVacDat2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datVacDat2.Location = New System.Drawing.Point(503, 673)
        Me.datVacDat2.Name = "datVacDat2"
        Me.datVacDat2.Size = New System.Drawing.Size(250, 26)
        Me.datVacDat2.TabIndex = 35
        Me.datVacDat2.Visible = False
        '
        'chkVacDat2
        '
        Me.chkVacDat2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVacDat2.Location = New System.Drawing.Point(477, 676)
        Me.chkVacDat2.Name = "chkVacDat2"
        Me.chkVacDat2.Size = New System.Drawing.Size(32, 20)
        Me.chkVacDat2.TabIndex = 34
        Me.chkVacDat2.UseVisualStyleBackColor = True
        '
        'lblVacDat2
        '
        Me.lblVacDat2.AutoSize = True
        Me.lblVacDat2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVacDat2.Location = New System.Drawing.Point(226, 677)
        Me.lblVacDat2.Name = "lblVacDat2"
        Me.lblVacDat2.Size = New System.Drawing.Size(179, 18)
        Me.lblVacDat2.TabIndex = 106
        Me.lblVacDat2.Text = "Date of 2nd vaccinations"
        '
        'datVacDat
        '
        Me.datVacDat.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datVacDat.CustomFormat = "dd/mm/yyyy"
        Me.datVacDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datVacDat.Location = New System.Drawing.Point(503, 645)
        Me.datVacDat.Name = "datVacDat"
        Me.datVacDat.Size = New System.Drawing.Size(250, 26)
        Me.datVacDat.TabIndex = 33
        Me.datVacDat.Visible = False
        '
        'chkVacDat
        '
        Me.chkVacDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVacDat.Location = New System.Drawing.Point(477, 648)
        Me.chkVacDat.Name = "chkVacDat"
        Me.chkVacDat.Size = New System.Drawing.Size(32, 20)
        Me.chkVacDat.TabIndex = 32
        Me.chkVacDat.UseVisualStyleBackColor = True
        '
        'lblVacDat
        '
        Me.lblVacDat.AutoSize = True
        Me.lblVacDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVacDat.Location = New System.Drawing.Point(226, 649)
        Me.lblVacDat.Name = "lblVacDat"
        Me.lblVacDat.Size = New System.Drawing.Size(149, 18)
        Me.lblVacDat.TabIndex = 103
        Me.lblVacDat.Text = "Date of vaccinations"
        '
        'datOrdDat
        '
        Me.datOrdDat.CalendarFont = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datOrdDat.CustomFormat = "dd/mm/yyyy"
        Me.datOrdDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datOrdDat.Location = New System.Drawing.Point(503, 617)
        Me.datOrdDat.Name = "datOrdDat"
        Me.datOrdDat.Size = New System.Drawing.Size(250, 26)
        Me.datOrdDat.TabIndex = 31
        Me.datOrdDat.Visible = False
        '
        'chkOrdDat
        '
        Me.chkOrdDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrdDat.Location = New System.Drawing.Point(477, 620)
        Me.chkOrdDat.Name = "chkOrdDat"
        Me.chkOrdDat.Size = New System.Drawing.Size(32, 20)
        Me.chkOrdDat.TabIndex = 30
        Me.chkOrdDat.UseVisualStyleBackColor = True
        '
        'lblOrdDat
        '
        Me.lblOrdDat.AutoSize = True
        Me.lblOrdDat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrdDat.Location = New System.Drawing.Point(226, 621)
        Me.lblOrdDat.Name = "lblOrdDat"
        Me.lblOrdDat.Size = New System.Drawing.Size(246, 18)
        Me.lblOrdDat.TabIndex = 100
        Me.lblOrdDat.Text = "Date to pickup tickets / documents"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(166, 124)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 18)
        Me.Label10.TabIndex = 91
        Me.Label10.Text = "Destination(s)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(166, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(109, 18)
        Me.Label19.TabIndex = 80
        Me.Label19.Text = "Supplier name"
        '
        'frmHoneymoon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LavenderBlush
        Me.ClientSize = New System.Drawing.Size(1007, 687)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlToDoItem)
        Me.Controls.Add(Me.pnlAttach)
        Me.Controls.Add(Me.pnlNotes)
        Me.Controls.Add(Me.pnlReports)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmHoneymoon"
        Me.Text = "PrireVel Wedding Planner - Honeymoon"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoxHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlReports.ResumeLayout(False)
        Me.pnlNotes.ResumeLayout(False)
        Me.pnlNotes.PerformLayout()
        Me.pnlAttach.ResumeLayout(False)
        Me.pnlAttach.PerformLayout()
        CType(Me.grdDocs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlToDoItem.ResumeLayout(False)
        Me.pnlToDoItem.PerformLayout()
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
    Friend WithEvents pnlNotes As System.Windows.Forms.Panel
    Friend WithEvents btnMainMenu4 As System.Windows.Forms.Button
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnSaveNotes As System.Windows.Forms.Button
    Friend WithEvents btnBack3 As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnPrintNotes As System.Windows.Forms.Button
    Friend WithEvents lblSupNam As System.Windows.Forms.Label
    Friend WithEvents pnlAttach As System.Windows.Forms.Panel
    Friend WithEvents lblSupNam2 As System.Windows.Forms.Label
    Friend WithEvents btnMainMenu5 As System.Windows.Forms.Button
    Friend WithEvents btnBack4 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents grdDocs As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSelectFile As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtDocDes As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnViewDoc As System.Windows.Forms.Button
    Friend WithEvents btnDeleteDoc As System.Windows.Forms.Button
    Friend WithEvents btnSaveDoc As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblWeddingDate As System.Windows.Forms.Label
    Friend WithEvents lblBrideGroom As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMainMenu As System.Windows.Forms.Button
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents btnAttFil As System.Windows.Forms.Button
    Friend WithEvents btnSuppliers As System.Windows.Forms.Button
    Friend WithEvents btnCosts As System.Windows.Forms.Button
    Friend WithEvents btnNot As System.Windows.Forms.Button
    Friend WithEvents pnlToDoItem As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents txtBkRef As System.Windows.Forms.TextBox
    Friend WithEvents txtDest As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents datVacDat2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkVacDat2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblVacDat2 As System.Windows.Forms.Label
    Friend WithEvents datVacDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkVacDat As System.Windows.Forms.CheckBox
    Friend WithEvents lblVacDat As System.Windows.Forms.Label
    Friend WithEvents datOrdDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkOrdDat As System.Windows.Forms.CheckBox
    Friend WithEvents lblOrdDat As System.Windows.Forms.Label
    Friend WithEvents txtInsPolNum As System.Windows.Forms.TextBox
End Class
