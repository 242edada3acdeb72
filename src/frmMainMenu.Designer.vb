<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picBoxHELP = New System.Windows.Forms.PictureBox()
        Me.lblBrideGroom = New System.Windows.Forms.Label()
        Me.pnlCongrats = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.datWedding = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtGroom = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBride = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblCosts = New System.Windows.Forms.Label()
        Me.lblRemind = New System.Windows.Forms.Label()
        Me.lblDay = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblGuest = New System.Windows.Forms.Label()
        Me.lblToDo = New System.Windows.Forms.Label()
        Me.lblBudPlan = New System.Windows.Forms.Label()
        Me.lblWedDet = New System.Windows.Forms.Label()
        Me.lblSupp = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.lblDaysToGo = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlActivation = New System.Windows.Forms.Panel()
        Me.btnSkip = New System.Windows.Forms.Button()
        Me.txtAct5 = New System.Windows.Forms.TextBox()
        Me.txtAct4 = New System.Windows.Forms.TextBox()
        Me.txtAct3 = New System.Windows.Forms.TextBox()
        Me.txtAct2 = New System.Windows.Forms.TextBox()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAct1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBoxHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCongrats.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlActivation.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.picBoxHELP)
        Me.Panel1.Controls.Add(Me.lblBrideGroom)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 80)
        Me.Panel1.TabIndex = 25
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
        'lblBrideGroom
        '
        Me.lblBrideGroom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrideGroom.Location = New System.Drawing.Point(61, 11)
        Me.lblBrideGroom.Name = "lblBrideGroom"
        Me.lblBrideGroom.Size = New System.Drawing.Size(915, 35)
        Me.lblBrideGroom.TabIndex = 26
        Me.lblBrideGroom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'pnlCongrats
        '
        Me.pnlCongrats.AutoSize = True
        Me.pnlCongrats.BackColor = System.Drawing.Color.Transparent
        Me.pnlCongrats.Controls.Add(Me.Button1)
        Me.pnlCongrats.Controls.Add(Me.datWedding)
        Me.pnlCongrats.Controls.Add(Me.Label5)
        Me.pnlCongrats.Controls.Add(Me.Label4)
        Me.pnlCongrats.Controls.Add(Me.txtGroom)
        Me.pnlCongrats.Controls.Add(Me.Label2)
        Me.pnlCongrats.Controls.Add(Me.txtBride)
        Me.pnlCongrats.Controls.Add(Me.Label7)
        Me.pnlCongrats.Controls.Add(Me.Label6)
        Me.pnlCongrats.Location = New System.Drawing.Point(5, 86)
        Me.pnlCongrats.Name = "pnlCongrats"
        Me.pnlCongrats.Size = New System.Drawing.Size(972, 552)
        Me.pnlCongrats.TabIndex = 26
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(807, 495)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 50)
        Me.Button1.TabIndex = 44
        Me.Button1.Text = "Next"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'datWedding
        '
        Me.datWedding.Checked = False
        Me.datWedding.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datWedding.Location = New System.Drawing.Point(364, 334)
        Me.datWedding.Name = "datWedding"
        Me.datWedding.ShowCheckBox = True
        Me.datWedding.Size = New System.Drawing.Size(400, 32)
        Me.datWedding.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(202, 340)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 24)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Wedding Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(202, 287)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 24)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Grooms Name"
        '
        'txtGroom
        '
        Me.txtGroom.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroom.Location = New System.Drawing.Point(364, 284)
        Me.txtGroom.Name = "txtGroom"
        Me.txtGroom.Size = New System.Drawing.Size(400, 32)
        Me.txtGroom.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(202, 235)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 24)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Brides Name"
        '
        'txtBride
        '
        Me.txtBride.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBride.Location = New System.Drawing.Point(364, 232)
        Me.txtBride.Name = "txtBride"
        Me.txtBride.Size = New System.Drawing.Size(400, 32)
        Me.txtBride.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(960, 120)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Congratulations!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You're Getting Married"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(956, 68)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Please enter the following details and click Next" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If the date has not been set, pl" & _
    "ease leave this as today"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCosts
        '
        Me.lblCosts.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCosts.ForeColor = System.Drawing.Color.Black
        Me.lblCosts.Location = New System.Drawing.Point(296, 300)
        Me.lblCosts.Name = "lblCosts"
        Me.lblCosts.Size = New System.Drawing.Size(387, 40)
        Me.lblCosts.TabIndex = 28
        Me.lblCosts.Text = "Costs"
        Me.lblCosts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRemind
        '
        Me.lblRemind.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemind.ForeColor = System.Drawing.Color.Black
        Me.lblRemind.Location = New System.Drawing.Point(296, 500)
        Me.lblRemind.Name = "lblRemind"
        Me.lblRemind.Size = New System.Drawing.Size(387, 40)
        Me.lblRemind.TabIndex = 27
        Me.lblRemind.Text = "Reminders"
        Me.lblRemind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDay
        '
        Me.lblDay.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDay.ForeColor = System.Drawing.Color.Black
        Me.lblDay.Location = New System.Drawing.Point(296, 450)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(387, 40)
        Me.lblDay.TabIndex = 26
        Me.lblDay.Text = "Day Planner"
        Me.lblDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount
        '
        Me.lblCount.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Black
        Me.lblCount.Location = New System.Drawing.Point(296, 400)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(387, 40)
        Me.lblCount.TabIndex = 25
        Me.lblCount.Text = "Countdown Calendar"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGuest
        '
        Me.lblGuest.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuest.ForeColor = System.Drawing.Color.Black
        Me.lblGuest.Location = New System.Drawing.Point(296, 350)
        Me.lblGuest.Name = "lblGuest"
        Me.lblGuest.Size = New System.Drawing.Size(387, 40)
        Me.lblGuest.TabIndex = 23
        Me.lblGuest.Text = "Guests"
        Me.lblGuest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblToDo
        '
        Me.lblToDo.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToDo.ForeColor = System.Drawing.Color.Black
        Me.lblToDo.Location = New System.Drawing.Point(296, 250)
        Me.lblToDo.Name = "lblToDo"
        Me.lblToDo.Size = New System.Drawing.Size(387, 40)
        Me.lblToDo.TabIndex = 22
        Me.lblToDo.Text = "To-Do List"
        Me.lblToDo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBudPlan
        '
        Me.lblBudPlan.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBudPlan.ForeColor = System.Drawing.Color.Black
        Me.lblBudPlan.Location = New System.Drawing.Point(296, 150)
        Me.lblBudPlan.Name = "lblBudPlan"
        Me.lblBudPlan.Size = New System.Drawing.Size(387, 40)
        Me.lblBudPlan.TabIndex = 21
        Me.lblBudPlan.Text = "Budget Planner"
        Me.lblBudPlan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWedDet
        '
        Me.lblWedDet.BackColor = System.Drawing.Color.Transparent
        Me.lblWedDet.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWedDet.ForeColor = System.Drawing.Color.Black
        Me.lblWedDet.Location = New System.Drawing.Point(296, 100)
        Me.lblWedDet.Name = "lblWedDet"
        Me.lblWedDet.Size = New System.Drawing.Size(387, 40)
        Me.lblWedDet.TabIndex = 20
        Me.lblWedDet.Text = "Wedding Details"
        Me.lblWedDet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSupp
        '
        Me.lblSupp.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupp.ForeColor = System.Drawing.Color.Black
        Me.lblSupp.Location = New System.Drawing.Point(296, 200)
        Me.lblSupp.Name = "lblSupp"
        Me.lblSupp.Size = New System.Drawing.Size(387, 40)
        Me.lblSupp.TabIndex = 24
        Me.lblSupp.Text = "Suppliers"
        Me.lblSupp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.AutoSize = True
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.PictureBox3)
        Me.pnlMain.Controls.Add(Me.lblCosts)
        Me.pnlMain.Controls.Add(Me.lblRemind)
        Me.pnlMain.Controls.Add(Me.lblDay)
        Me.pnlMain.Controls.Add(Me.lblCount)
        Me.pnlMain.Controls.Add(Me.lblGuest)
        Me.pnlMain.Controls.Add(Me.lblToDo)
        Me.pnlMain.Controls.Add(Me.lblBudPlan)
        Me.pnlMain.Controls.Add(Me.lblWedDet)
        Me.pnlMain.Controls.Add(Me.lblSupp)
        Me.pnlMain.Controls.Add(Me.lblDays)
        Me.pnlMain.Controls.Add(Me.lblDaysToGo)
        Me.pnlMain.Controls.Add(Me.PictureBox2)
        Me.pnlMain.Location = New System.Drawing.Point(5, 86)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(975, 560)
        Me.pnlMain.TabIndex = 27
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.MenuText
        Me.PictureBox3.Location = New System.Drawing.Point(332, 21)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(314, 60)
        Me.PictureBox3.TabIndex = 34
        Me.PictureBox3.TabStop = False
        '
        'lblDays
        '
        Me.lblDays.BackColor = System.Drawing.Color.Transparent
        Me.lblDays.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDays.Location = New System.Drawing.Point(801, 470)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(112, 37)
        Me.lblDays.TabIndex = 31
        Me.lblDays.Text = "xxx"
        Me.lblDays.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDaysToGo
        '
        Me.lblDaysToGo.BackColor = System.Drawing.Color.Transparent
        Me.lblDaysToGo.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaysToGo.Location = New System.Drawing.Point(778, 507)
        Me.lblDaysToGo.Name = "lblDaysToGo"
        Me.lblDaysToGo.Size = New System.Drawing.Size(159, 28)
        Me.lblDaysToGo.TabIndex = 32
        Me.lblDaysToGo.Text = "Days To Go"
        Me.lblDaysToGo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Image = My.Resources.Resources.border
        Me.PictureBox2.Location = New System.Drawing.Point(760, 456)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(212, 98)
        Me.PictureBox2.TabIndex = 33
        Me.PictureBox2.TabStop = False
        '
        'pnlActivation
        '
        Me.pnlActivation.AutoSize = True
        Me.pnlActivation.BackColor = System.Drawing.Color.Transparent
        Me.pnlActivation.Controls.Add(Me.btnSkip)
        Me.pnlActivation.Controls.Add(Me.txtAct5)
        Me.pnlActivation.Controls.Add(Me.txtAct4)
        Me.pnlActivation.Controls.Add(Me.txtAct3)
        Me.pnlActivation.Controls.Add(Me.txtAct2)
        Me.pnlActivation.Controls.Add(Me.btnActivate)
        Me.pnlActivation.Controls.Add(Me.Label8)
        Me.pnlActivation.Controls.Add(Me.txtAct1)
        Me.pnlActivation.Controls.Add(Me.Label9)
        Me.pnlActivation.Controls.Add(Me.Label10)
        Me.pnlActivation.Controls.Add(Me.Label11)
        Me.pnlActivation.Controls.Add(Me.Label12)
        Me.pnlActivation.Controls.Add(Me.Label3)
        Me.pnlActivation.Controls.Add(Me.Label1)
        Me.pnlActivation.Location = New System.Drawing.Point(5, 86)
        Me.pnlActivation.Name = "pnlActivation"
        Me.pnlActivation.Size = New System.Drawing.Size(972, 552)
        Me.pnlActivation.TabIndex = 28
        '
        'btnSkip
        '
        Me.btnSkip.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSkip.Location = New System.Drawing.Point(333, 316)
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.Size = New System.Drawing.Size(150, 50)
        Me.btnSkip.TabIndex = 56
        Me.btnSkip.TabStop = False
        Me.btnSkip.Text = "Skip"
        Me.btnSkip.UseVisualStyleBackColor = True
        '
        'txtAct5
        '
        Me.txtAct5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAct5.Location = New System.Drawing.Point(659, 270)
        Me.txtAct5.MaxLength = 5
        Me.txtAct5.Name = "txtAct5"
        Me.txtAct5.Size = New System.Drawing.Size(92, 32)
        Me.txtAct5.TabIndex = 55
        '
        'txtAct4
        '
        Me.txtAct4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAct4.Location = New System.Drawing.Point(547, 270)
        Me.txtAct4.MaxLength = 5
        Me.txtAct4.Name = "txtAct4"
        Me.txtAct4.Size = New System.Drawing.Size(92, 32)
        Me.txtAct4.TabIndex = 54
        '
        'txtAct3
        '
        Me.txtAct3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAct3.Location = New System.Drawing.Point(437, 270)
        Me.txtAct3.MaxLength = 5
        Me.txtAct3.Name = "txtAct3"
        Me.txtAct3.Size = New System.Drawing.Size(92, 32)
        Me.txtAct3.TabIndex = 53
        '
        'txtAct2
        '
        Me.txtAct2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAct2.Location = New System.Drawing.Point(326, 270)
        Me.txtAct2.MaxLength = 5
        Me.txtAct2.Name = "txtAct2"
        Me.txtAct2.Size = New System.Drawing.Size(92, 32)
        Me.txtAct2.TabIndex = 52
        '
        'btnActivate
        '
        Me.btnActivate.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.Location = New System.Drawing.Point(495, 316)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(150, 50)
        Me.btnActivate.TabIndex = 44
        Me.btnActivate.TabStop = False
        Me.btnActivate.Text = "Activate"
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(413, 235)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(145, 24)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Activation Key"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAct1
        '
        Me.txtAct1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAct1.Location = New System.Drawing.Point(212, 270)
        Me.txtAct1.MaxLength = 5
        Me.txtAct1.Name = "txtAct1"
        Me.txtAct1.Size = New System.Drawing.Size(92, 32)
        Me.txtAct1.TabIndex = 51
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(960, 120)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Thank you for choosing" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PrireVel Wedding Planner"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(956, 68)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Please enter the Activation Key below and hit Enter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you do not have an Activation" & _
    " Key, please contact us via:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "www.prirevel.example"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(639, 274)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 25)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "-"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(528, 274)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 25)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(419, 274)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 25)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(307, 274)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 25)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "-"
        '
        'frmMainMenu
        '
        Me.AcceptButton = Me.btnActivate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LavenderBlush
        Me.BackgroundImage = My.Resources.Resources.PINKbackground
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(984, 664)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlCongrats)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlActivation)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMainMenu"
        Me.Text = "PrireVel Wedding Planner - Main Menu"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBoxHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCongrats.ResumeLayout(False)
        Me.pnlCongrats.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlActivation.ResumeLayout(False)
        Me.pnlActivation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlCongrats As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents datWedding As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGroom As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBride As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblDaysToGo As System.Windows.Forms.Label
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents lblCosts As System.Windows.Forms.Label
    Friend WithEvents lblRemind As System.Windows.Forms.Label
    Friend WithEvents lblDay As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblGuest As System.Windows.Forms.Label
    Friend WithEvents lblToDo As System.Windows.Forms.Label
    Friend WithEvents lblBudPlan As System.Windows.Forms.Label
    Friend WithEvents lblWedDet As System.Windows.Forms.Label
    Friend WithEvents lblSupp As System.Windows.Forms.Label
    Friend WithEvents picBoxHELP As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lblBrideGroom As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlActivation As System.Windows.Forms.Panel
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAct1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAct5 As System.Windows.Forms.TextBox
    Friend WithEvents txtAct4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAct3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAct2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSkip As System.Windows.Forms.Button
End Class
