Partial Class FBase

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BCargarDatos = New System.Windows.Forms.Button()
        Me.LNombreFichDatos = New System.Windows.Forms.Label()
        Me.TBFichDatos = New System.Windows.Forms.TextBox()
        Me.DGVLista = New System.Windows.Forms.DataGridView()
        Me.BClearDGVSelection = New System.Windows.Forms.Button()
        Me.BAjout = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TBNom = New System.Windows.Forms.TextBox()
        Me.TBSigle = New System.Windows.Forms.TextBox()
        Me.TBCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BRegistrarDatos = New System.Windows.Forms.Button()
        Me.TBDateAct = New System.Windows.Forms.TextBox()
        Me.TBValAct = New System.Windows.Forms.TextBox()
        Me.BMaJValAct = New System.Windows.Forms.Button()
        Me.LDateAct = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LDateAch = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TBDateAch = New System.Windows.Forms.TextBox()
        Me.TBValAch = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TBK_Inf = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TBK_Sup = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TBIndex = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TBEtat = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CHKHier = New System.Windows.Forms.CheckBox()
        Me.CHKMaintenant = New System.Windows.Forms.CheckBox()
        Me.LEtat = New System.Windows.Forms.Label()
        Me.TBLimite = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CBDevise = New System.Windows.Forms.ComboBox()
        Me.TBDevise = New System.Windows.Forms.TextBox()
        Me.CBBourse = New System.Windows.Forms.ComboBox()
        Me.BMaJTitre = New System.Windows.Forms.Button()
        Me.LBourse = New System.Windows.Forms.Label()
        Me.TBBourse = New System.Windows.Forms.TextBox()
        Me.LDevise = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CHKColor = New System.Windows.Forms.CheckBox()
        Me.BMaJEtat = New System.Windows.Forms.Button()
        Me.LAlerte = New System.Windows.Forms.Label()
        Me.BFin = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TBPrevAchX = New System.Windows.Forms.TextBox()
        Me.TBPrevAchNormal = New System.Windows.Forms.TextBox()
        Me.TBMax1An = New System.Windows.Forms.TextBox()
        Me.TBMin1An = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BMaJPrevAchat = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GRProfit = New System.Windows.Forms.GroupBox()
        Me.TBProfit = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TBNetAch = New System.Windows.Forms.TextBox()
        Me.CBCourtier = New System.Windows.Forms.ComboBox()
        Me.LLot = New System.Windows.Forms.Label()
        Me.TBTauxCourtage = New System.Windows.Forms.TextBox()
        Me.TBValeur = New System.Windows.Forms.TextBox()
        Me.TBNet = New System.Windows.Forms.TextBox()
        Me.TBTotalTitreDev = New System.Windows.Forms.TextBox()
        Me.TBCoutChangeFrFix = New System.Windows.Forms.TextBox()
        Me.TBCoutChangeTitre = New System.Windows.Forms.TextBox()
        Me.TBCourtageTitreEuro = New System.Windows.Forms.TextBox()
        Me.TBTotalFrFixDev = New System.Windows.Forms.TextBox()
        Me.TBFraisSuppl = New System.Windows.Forms.TextBox()
        Me.TBTotalFrFixEuro = New System.Windows.Forms.TextBox()
        Me.TBTotalTitreEuro = New System.Windows.Forms.TextBox()
        Me.TBCoursDevFrFix = New System.Windows.Forms.TextBox()
        Me.TBCoursDevTitre = New System.Windows.Forms.TextBox()
        Me.TBTauxChange = New System.Windows.Forms.TextBox()
        Me.TBBourseEstimation = New System.Windows.Forms.TextBox()
        Me.TBQte = New System.Windows.Forms.TextBox()
        Me.BRecalcule = New System.Windows.Forms.Button()
        Me.LNet = New System.Windows.Forms.Label()
        Me.DGVDev = New System.Windows.Forms.DataGridView()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.DGVFrFix = New System.Windows.Forms.DataGridView()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LDev3 = New System.Windows.Forms.Label()
        Me.LDev2 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.LDev1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DGVFrVar = New System.Windows.Forms.DataGridView()
        Me.LEvaluation = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TBenef = New System.Windows.Forms.TextBox()
        Me.LBDatePrec = New System.Windows.Forms.Label()
        Me.TBValPrec = New System.Windows.Forms.TextBox()
        CType(Me.DGVLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GRProfit.SuspendLayout()
        CType(Me.DGVDev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVFrFix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGVFrVar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'BCargarDatos
        '
        Me.BCargarDatos.Location = New System.Drawing.Point(489, 11)
        Me.BCargarDatos.Name = "BCargarDatos"
        Me.BCargarDatos.Size = New System.Drawing.Size(62, 27)
        Me.BCargarDatos.TabIndex = 2
        Me.BCargarDatos.Text = "Charger"
        Me.BCargarDatos.UseVisualStyleBackColor = True
        '
        'LNombreFichDatos
        '
        Me.LNombreFichDatos.AutoSize = True
        Me.LNombreFichDatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNombreFichDatos.Location = New System.Drawing.Point(6, 18)
        Me.LNombreFichDatos.Name = "LNombreFichDatos"
        Me.LNombreFichDatos.Size = New System.Drawing.Size(38, 13)
        Me.LNombreFichDatos.TabIndex = 3
        Me.LNombreFichDatos.Text = "Liste "
        '
        'TBFichDatos
        '
        Me.TBFichDatos.Location = New System.Drawing.Point(39, 15)
        Me.TBFichDatos.Name = "TBFichDatos"
        Me.TBFichDatos.Size = New System.Drawing.Size(351, 20)
        Me.TBFichDatos.TabIndex = 5
        '
        'DGVLista
        '
        Me.DGVLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVLista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVLista.Location = New System.Drawing.Point(3, 16)
        Me.DGVLista.Name = "DGVLista"
        Me.DGVLista.Size = New System.Drawing.Size(974, 299)
        Me.DGVLista.TabIndex = 6
        Me.DGVLista.VirtualMode = True
        '
        'BClearDGVSelection
        '
        Me.BClearDGVSelection.Location = New System.Drawing.Point(559, 11)
        Me.BClearDGVSelection.Name = "BClearDGVSelection"
        Me.BClearDGVSelection.Size = New System.Drawing.Size(62, 27)
        Me.BClearDGVSelection.TabIndex = 9
        Me.BClearDGVSelection.Text = "Désélect."
        Me.BClearDGVSelection.UseVisualStyleBackColor = True
        '
        'BAjout
        '
        Me.BAjout.Location = New System.Drawing.Point(100, 109)
        Me.BAjout.Name = "BAjout"
        Me.BAjout.Size = New System.Drawing.Size(290, 27)
        Me.BAjout.TabIndex = 11
        Me.BAjout.Text = "Ajouter"
        Me.BAjout.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Titre"
        '
        'TBNom
        '
        Me.TBNom.Location = New System.Drawing.Point(39, 29)
        Me.TBNom.Name = "TBNom"
        Me.TBNom.Size = New System.Drawing.Size(169, 20)
        Me.TBNom.TabIndex = 2
        '
        'TBSigle
        '
        Me.TBSigle.Location = New System.Drawing.Point(39, 55)
        Me.TBSigle.Name = "TBSigle"
        Me.TBSigle.Size = New System.Drawing.Size(56, 20)
        Me.TBSigle.TabIndex = 3
        '
        'TBCode
        '
        Me.TBCode.Location = New System.Drawing.Point(39, 81)
        Me.TBCode.Name = "TBCode"
        Me.TBCode.Size = New System.Drawing.Size(169, 20)
        Me.TBCode.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Sigle"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Code"
        '
        'BRegistrarDatos
        '
        Me.BRegistrarDatos.Location = New System.Drawing.Point(627, 12)
        Me.BRegistrarDatos.Name = "BRegistrarDatos"
        Me.BRegistrarDatos.Size = New System.Drawing.Size(62, 27)
        Me.BRegistrarDatos.TabIndex = 2
        Me.BRegistrarDatos.Text = "Sauver"
        Me.BRegistrarDatos.UseVisualStyleBackColor = True
        '
        'TBDateAct
        '
        Me.TBDateAct.Location = New System.Drawing.Point(49, 54)
        Me.TBDateAct.Name = "TBDateAct"
        Me.TBDateAct.Size = New System.Drawing.Size(154, 20)
        Me.TBDateAct.TabIndex = 12
        '
        'TBValAct
        '
        Me.TBValAct.Location = New System.Drawing.Point(49, 79)
        Me.TBValAct.Name = "TBValAct"
        Me.TBValAct.Size = New System.Drawing.Size(154, 20)
        Me.TBValAct.TabIndex = 1
        '
        'BMaJValAct
        '
        Me.BMaJValAct.Location = New System.Drawing.Point(16, 108)
        Me.BMaJValAct.Name = "BMaJValAct"
        Me.BMaJValAct.Size = New System.Drawing.Size(187, 27)
        Me.BMaJValAct.TabIndex = 10
        Me.BMaJValAct.Text = "M à J"
        Me.BMaJValAct.UseVisualStyleBackColor = True
        '
        'LDateAct
        '
        Me.LDateAct.AutoSize = True
        Me.LDateAct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDateAct.Location = New System.Drawing.Point(9, 56)
        Me.LDateAct.Name = "LDateAct"
        Me.LDateAct.Size = New System.Drawing.Size(34, 13)
        Me.LDateAct.TabIndex = 11
        Me.LDateAct.Text = "Date"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Cours"
        '
        'LDateAch
        '
        Me.LDateAch.AutoSize = True
        Me.LDateAch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDateAch.Location = New System.Drawing.Point(214, 31)
        Me.LDateAch.Name = "LDateAch"
        Me.LDateAch.Size = New System.Drawing.Size(34, 13)
        Me.LDateAch.TabIndex = 11
        Me.LDateAch.Text = "Date"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(214, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Cours"
        '
        'TBDateAch
        '
        Me.TBDateAch.Location = New System.Drawing.Point(250, 28)
        Me.TBDateAch.Name = "TBDateAch"
        Me.TBDateAch.Size = New System.Drawing.Size(140, 20)
        Me.TBDateAch.TabIndex = 6
        '
        'TBValAch
        '
        Me.TBValAch.Location = New System.Drawing.Point(250, 55)
        Me.TBValAch.Name = "TBValAch"
        Me.TBValAch.Size = New System.Drawing.Size(58, 20)
        Me.TBValAch.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(214, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "% K_Inf."
        '
        'TBK_Inf
        '
        Me.TBK_Inf.Location = New System.Drawing.Point(261, 80)
        Me.TBK_Inf.Name = "TBK_Inf"
        Me.TBK_Inf.Size = New System.Drawing.Size(36, 20)
        Me.TBK_Inf.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(302, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "% K_Sup."
        '
        'TBK_Sup
        '
        Me.TBK_Sup.Location = New System.Drawing.Point(356, 80)
        Me.TBK_Sup.Name = "TBK_Sup"
        Me.TBK_Sup.Size = New System.Drawing.Size(34, 20)
        Me.TBK_Sup.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(401, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Idx"
        '
        'TBIndex
        '
        Me.TBIndex.Location = New System.Drawing.Point(428, 14)
        Me.TBIndex.Name = "TBIndex"
        Me.TBIndex.Size = New System.Drawing.Size(25, 20)
        Me.TBIndex.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Etat"
        '
        'TBEtat
        '
        Me.TBEtat.Location = New System.Drawing.Point(42, 22)
        Me.TBEtat.Name = "TBEtat"
        Me.TBEtat.Size = New System.Drawing.Size(33, 20)
        Me.TBEtat.TabIndex = 12
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CHKHier)
        Me.GroupBox1.Controls.Add(Me.CHKMaintenant)
        Me.GroupBox1.Controls.Add(Me.BMaJValAct)
        Me.GroupBox1.Controls.Add(Me.LDateAct)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TBDateAct)
        Me.GroupBox1.Controls.Add(Me.TBValAct)
        Me.GroupBox1.Location = New System.Drawing.Point(784, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(211, 145)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cours actuel"
        '
        'CHKHier
        '
        Me.CHKHier.AutoSize = True
        Me.CHKHier.Location = New System.Drawing.Point(49, 26)
        Me.CHKHier.Name = "CHKHier"
        Me.CHKHier.Size = New System.Drawing.Size(45, 17)
        Me.CHKHier.TabIndex = 14
        Me.CHKHier.Text = "Hier"
        Me.CHKHier.UseVisualStyleBackColor = True
        '
        'CHKMaintenant
        '
        Me.CHKMaintenant.AutoSize = True
        Me.CHKMaintenant.Location = New System.Drawing.Point(129, 26)
        Me.CHKMaintenant.Name = "CHKMaintenant"
        Me.CHKMaintenant.Size = New System.Drawing.Size(79, 17)
        Me.CHKMaintenant.TabIndex = 14
        Me.CHKMaintenant.Text = "Maintenant"
        Me.CHKMaintenant.UseVisualStyleBackColor = True
        '
        'LEtat
        '
        Me.LEtat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LEtat.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LEtat.Location = New System.Drawing.Point(5, 108)
        Me.LEtat.Name = "LEtat"
        Me.LEtat.Size = New System.Drawing.Size(152, 27)
        Me.LEtat.TabIndex = 13
        Me.LEtat.Text = "Etat"
        Me.LEtat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBLimite
        '
        Me.TBLimite.Location = New System.Drawing.Point(42, 48)
        Me.TBLimite.Name = "TBLimite"
        Me.TBLimite.Size = New System.Drawing.Size(52, 20)
        Me.TBLimite.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Limite"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBDevise)
        Me.GroupBox2.Controls.Add(Me.TBDevise)
        Me.GroupBox2.Controls.Add(Me.CBBourse)
        Me.GroupBox2.Controls.Add(Me.BMaJTitre)
        Me.GroupBox2.Controls.Add(Me.TBNom)
        Me.GroupBox2.Controls.Add(Me.BAjout)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TBCode)
        Me.GroupBox2.Controls.Add(Me.LBourse)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TBBourse)
        Me.GroupBox2.Controls.Add(Me.TBSigle)
        Me.GroupBox2.Controls.Add(Me.LDateAch)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TBK_Sup)
        Me.GroupBox2.Controls.Add(Me.LDevise)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TBK_Inf)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TBValAch)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TBDateAch)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(396, 145)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Titre et marges"
        '
        'CBDevise
        '
        Me.CBDevise.FormattingEnabled = True
        Me.CBDevise.Location = New System.Drawing.Point(361, 59)
        Me.CBDevise.Name = "CBDevise"
        Me.CBDevise.Size = New System.Drawing.Size(34, 21)
        Me.CBDevise.TabIndex = 8
        '
        'TBDevise
        '
        Me.TBDevise.Location = New System.Drawing.Point(338, 55)
        Me.TBDevise.Name = "TBDevise"
        Me.TBDevise.Size = New System.Drawing.Size(52, 20)
        Me.TBDevise.TabIndex = 8
        '
        'CBBourse
        '
        Me.CBBourse.FormattingEnabled = True
        Me.CBBourse.Location = New System.Drawing.Point(173, 59)
        Me.CBBourse.Name = "CBBourse"
        Me.CBBourse.Size = New System.Drawing.Size(35, 21)
        Me.CBBourse.TabIndex = 5
        '
        'BMaJTitre
        '
        Me.BMaJTitre.Location = New System.Drawing.Point(14, 109)
        Me.BMaJTitre.Name = "BMaJTitre"
        Me.BMaJTitre.Size = New System.Drawing.Size(80, 27)
        Me.BMaJTitre.TabIndex = 18
        Me.BMaJTitre.Text = "M à J"
        Me.BMaJTitre.UseVisualStyleBackColor = True
        '
        'LBourse
        '
        Me.LBourse.AutoSize = True
        Me.LBourse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBourse.Location = New System.Drawing.Point(106, 58)
        Me.LBourse.Name = "LBourse"
        Me.LBourse.Size = New System.Drawing.Size(46, 13)
        Me.LBourse.TabIndex = 11
        Me.LBourse.Text = "Bourse"
        '
        'TBBourse
        '
        Me.TBBourse.Location = New System.Drawing.Point(152, 55)
        Me.TBBourse.Name = "TBBourse"
        Me.TBBourse.Size = New System.Drawing.Size(56, 20)
        Me.TBBourse.TabIndex = 5
        '
        'LDevise
        '
        Me.LDevise.AutoSize = True
        Me.LDevise.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDevise.Location = New System.Drawing.Point(309, 59)
        Me.LDevise.Name = "LDevise"
        Me.LDevise.Size = New System.Drawing.Size(30, 13)
        Me.LDevise.TabIndex = 11
        Me.LDevise.Text = "Dev"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CHKColor)
        Me.GroupBox3.Controls.Add(Me.BMaJEtat)
        Me.GroupBox3.Controls.Add(Me.TBLimite)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.LAlerte)
        Me.GroupBox3.Controls.Add(Me.LEtat)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.TBEtat)
        Me.GroupBox3.Location = New System.Drawing.Point(615, 56)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(163, 145)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Suivi"
        '
        'CHKColor
        '
        Me.CHKColor.AutoSize = True
        Me.CHKColor.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CHKColor.Location = New System.Drawing.Point(98, 52)
        Me.CHKColor.Name = "CHKColor"
        Me.CHKColor.Size = New System.Drawing.Size(53, 17)
        Me.CHKColor.TabIndex = 15
        Me.CHKColor.Text = "Color."
        Me.CHKColor.UseVisualStyleBackColor = True
        '
        'BMaJEtat
        '
        Me.BMaJEtat.Location = New System.Drawing.Point(85, 20)
        Me.BMaJEtat.Name = "BMaJEtat"
        Me.BMaJEtat.Size = New System.Drawing.Size(72, 25)
        Me.BMaJEtat.TabIndex = 14
        Me.BMaJEtat.Text = "MàJ"
        Me.BMaJEtat.UseVisualStyleBackColor = True
        '
        'LAlerte
        '
        Me.LAlerte.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAlerte.ForeColor = System.Drawing.Color.Red
        Me.LAlerte.Location = New System.Drawing.Point(5, 82)
        Me.LAlerte.Name = "LAlerte"
        Me.LAlerte.Size = New System.Drawing.Size(152, 22)
        Me.LAlerte.TabIndex = 13
        Me.LAlerte.Text = "!!!"
        Me.LAlerte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BFin
        '
        Me.BFin.Location = New System.Drawing.Point(696, 12)
        Me.BFin.Name = "BFin"
        Me.BFin.Size = New System.Drawing.Size(62, 27)
        Me.BFin.TabIndex = 16
        Me.BFin.Text = "Quitter"
        Me.BFin.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TBPrevAchX)
        Me.GroupBox4.Controls.Add(Me.TBPrevAchNormal)
        Me.GroupBox4.Controls.Add(Me.TBMax1An)
        Me.GroupBox4.Controls.Add(Me.TBMin1An)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.BMaJPrevAchat)
        Me.GroupBox4.Location = New System.Drawing.Point(417, 56)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(192, 145)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Prévision pour achat"
        '
        'TBPrevAchX
        '
        Me.TBPrevAchX.Location = New System.Drawing.Point(129, 79)
        Me.TBPrevAchX.Name = "TBPrevAchX"
        Me.TBPrevAchX.Size = New System.Drawing.Size(57, 20)
        Me.TBPrevAchX.TabIndex = 5
        '
        'TBPrevAchNormal
        '
        Me.TBPrevAchNormal.Location = New System.Drawing.Point(53, 80)
        Me.TBPrevAchNormal.Name = "TBPrevAchNormal"
        Me.TBPrevAchNormal.Size = New System.Drawing.Size(63, 20)
        Me.TBPrevAchNormal.TabIndex = 4
        '
        'TBMax1An
        '
        Me.TBMax1An.Location = New System.Drawing.Point(53, 54)
        Me.TBMax1An.Name = "TBMax1An"
        Me.TBMax1An.Size = New System.Drawing.Size(63, 20)
        Me.TBMax1An.TabIndex = 3
        '
        'TBMin1An
        '
        Me.TBMin1An.Location = New System.Drawing.Point(53, 28)
        Me.TBMin1An.Name = "TBMin1An"
        Me.TBMin1An.Size = New System.Drawing.Size(63, 20)
        Me.TBMin1An.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 82)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Ach. à :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Max1An"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Min1An"
        '
        'BMaJPrevAchat
        '
        Me.BMaJPrevAchat.Location = New System.Drawing.Point(6, 108)
        Me.BMaJPrevAchat.Name = "BMaJPrevAchat"
        Me.BMaJPrevAchat.Size = New System.Drawing.Size(178, 27)
        Me.BMaJPrevAchat.TabIndex = 6
        Me.BMaJPrevAchat.Text = "M à J"
        Me.BMaJPrevAchat.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GRProfit)
        Me.GroupBox5.Controls.Add(Me.CBCourtier)
        Me.GroupBox5.Controls.Add(Me.LLot)
        Me.GroupBox5.Controls.Add(Me.TBTauxCourtage)
        Me.GroupBox5.Controls.Add(Me.TBValeur)
        Me.GroupBox5.Controls.Add(Me.TBNet)
        Me.GroupBox5.Controls.Add(Me.TBTotalTitreDev)
        Me.GroupBox5.Controls.Add(Me.TBCoutChangeFrFix)
        Me.GroupBox5.Controls.Add(Me.TBCoutChangeTitre)
        Me.GroupBox5.Controls.Add(Me.TBCourtageTitreEuro)
        Me.GroupBox5.Controls.Add(Me.TBTotalFrFixDev)
        Me.GroupBox5.Controls.Add(Me.TBFraisSuppl)
        Me.GroupBox5.Controls.Add(Me.TBTotalFrFixEuro)
        Me.GroupBox5.Controls.Add(Me.TBTotalTitreEuro)
        Me.GroupBox5.Controls.Add(Me.TBCoursDevFrFix)
        Me.GroupBox5.Controls.Add(Me.TBCoursDevTitre)
        Me.GroupBox5.Controls.Add(Me.TBTauxChange)
        Me.GroupBox5.Controls.Add(Me.TBBourseEstimation)
        Me.GroupBox5.Controls.Add(Me.TBQte)
        Me.GroupBox5.Controls.Add(Me.BRecalcule)
        Me.GroupBox5.Controls.Add(Me.LNet)
        Me.GroupBox5.Controls.Add(Me.DGVDev)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.DGVFrFix)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.LDev3)
        Me.GroupBox5.Controls.Add(Me.LDev2)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.LDev1)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.DGVFrVar)
        Me.GroupBox5.Controls.Add(Me.LEvaluation)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Location = New System.Drawing.Point(1007, 14)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(406, 504)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Estimation du cash mouvementé par une opération"
        '
        'GRProfit
        '
        Me.GRProfit.Controls.Add(Me.TBProfit)
        Me.GRProfit.Controls.Add(Me.Label31)
        Me.GRProfit.Controls.Add(Me.Label30)
        Me.GRProfit.Controls.Add(Me.TBNetAch)
        Me.GRProfit.Location = New System.Drawing.Point(12, 433)
        Me.GRProfit.Name = "GRProfit"
        Me.GRProfit.Size = New System.Drawing.Size(124, 67)
        Me.GRProfit.TabIndex = 15
        Me.GRProfit.TabStop = False
        '
        'TBProfit
        '
        Me.TBProfit.Location = New System.Drawing.Point(39, 38)
        Me.TBProfit.Name = "TBProfit"
        Me.TBProfit.Size = New System.Drawing.Size(74, 20)
        Me.TBProfit.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 13)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "Ach."
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 41)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 13)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "Profit"
        '
        'TBNetAch
        '
        Me.TBNetAch.Location = New System.Drawing.Point(39, 12)
        Me.TBNetAch.Name = "TBNetAch"
        Me.TBNetAch.Size = New System.Drawing.Size(74, 20)
        Me.TBNetAch.TabIndex = 0
        '
        'CBCourtier
        '
        Me.CBCourtier.FormattingEnabled = True
        Me.CBCourtier.Location = New System.Drawing.Point(69, 351)
        Me.CBCourtier.Name = "CBCourtier"
        Me.CBCourtier.Size = New System.Drawing.Size(117, 21)
        Me.CBCourtier.TabIndex = 14
        '
        'LLot
        '
        Me.LLot.AutoSize = True
        Me.LLot.Location = New System.Drawing.Point(159, 21)
        Me.LLot.Name = "LLot"
        Me.LLot.Size = New System.Drawing.Size(73, 13)
        Me.LLot.TabIndex = 11
        Me.LLot.Text = "Lot par défaut"
        '
        'TBTauxCourtage
        '
        Me.TBTauxCourtage.Location = New System.Drawing.Point(88, 408)
        Me.TBTauxCourtage.Name = "TBTauxCourtage"
        Me.TBTauxCourtage.Size = New System.Drawing.Size(75, 20)
        Me.TBTauxCourtage.TabIndex = 13
        '
        'TBValeur
        '
        Me.TBValeur.Location = New System.Drawing.Point(219, 254)
        Me.TBValeur.Name = "TBValeur"
        Me.TBValeur.Size = New System.Drawing.Size(75, 20)
        Me.TBValeur.TabIndex = 13
        '
        'TBNet
        '
        Me.TBNet.Location = New System.Drawing.Point(286, 462)
        Me.TBNet.Name = "TBNet"
        Me.TBNet.Size = New System.Drawing.Size(75, 20)
        Me.TBNet.TabIndex = 13
        '
        'TBTotalTitreDev
        '
        Me.TBTotalTitreDev.Location = New System.Drawing.Point(68, 299)
        Me.TBTotalTitreDev.Name = "TBTotalTitreDev"
        Me.TBTotalTitreDev.Size = New System.Drawing.Size(75, 20)
        Me.TBTotalTitreDev.TabIndex = 13
        '
        'TBCoutChangeFrFix
        '
        Me.TBCoutChangeFrFix.Location = New System.Drawing.Point(287, 408)
        Me.TBCoutChangeFrFix.Name = "TBCoutChangeFrFix"
        Me.TBCoutChangeFrFix.Size = New System.Drawing.Size(75, 20)
        Me.TBCoutChangeFrFix.TabIndex = 13
        '
        'TBCoutChangeTitre
        '
        Me.TBCoutChangeTitre.Location = New System.Drawing.Point(287, 382)
        Me.TBCoutChangeTitre.Name = "TBCoutChangeTitre"
        Me.TBCoutChangeTitre.Size = New System.Drawing.Size(75, 20)
        Me.TBCoutChangeTitre.TabIndex = 13
        '
        'TBCourtageTitreEuro
        '
        Me.TBCourtageTitreEuro.Location = New System.Drawing.Point(286, 434)
        Me.TBCourtageTitreEuro.Name = "TBCourtageTitreEuro"
        Me.TBCourtageTitreEuro.Size = New System.Drawing.Size(75, 20)
        Me.TBCourtageTitreEuro.TabIndex = 13
        '
        'TBTotalFrFixDev
        '
        Me.TBTotalFrFixDev.Location = New System.Drawing.Point(68, 325)
        Me.TBTotalFrFixDev.Name = "TBTotalFrFixDev"
        Me.TBTotalFrFixDev.Size = New System.Drawing.Size(75, 20)
        Me.TBTotalFrFixDev.TabIndex = 13
        '
        'TBFraisSuppl
        '
        Me.TBFraisSuppl.Location = New System.Drawing.Point(286, 355)
        Me.TBFraisSuppl.Name = "TBFraisSuppl"
        Me.TBFraisSuppl.Size = New System.Drawing.Size(75, 20)
        Me.TBFraisSuppl.TabIndex = 13
        '
        'TBTotalFrFixEuro
        '
        Me.TBTotalFrFixEuro.Location = New System.Drawing.Point(286, 326)
        Me.TBTotalFrFixEuro.Name = "TBTotalFrFixEuro"
        Me.TBTotalFrFixEuro.Size = New System.Drawing.Size(75, 20)
        Me.TBTotalFrFixEuro.TabIndex = 13
        '
        'TBTotalTitreEuro
        '
        Me.TBTotalTitreEuro.Location = New System.Drawing.Point(286, 300)
        Me.TBTotalTitreEuro.Name = "TBTotalTitreEuro"
        Me.TBTotalTitreEuro.Size = New System.Drawing.Size(75, 20)
        Me.TBTotalTitreEuro.TabIndex = 13
        '
        'TBCoursDevFrFix
        '
        Me.TBCoursDevFrFix.Location = New System.Drawing.Point(232, 326)
        Me.TBCoursDevFrFix.Name = "TBCoursDevFrFix"
        Me.TBCoursDevFrFix.Size = New System.Drawing.Size(48, 20)
        Me.TBCoursDevFrFix.TabIndex = 13
        '
        'TBCoursDevTitre
        '
        Me.TBCoursDevTitre.Location = New System.Drawing.Point(232, 300)
        Me.TBCoursDevTitre.Name = "TBCoursDevTitre"
        Me.TBCoursDevTitre.Size = New System.Drawing.Size(48, 20)
        Me.TBCoursDevTitre.TabIndex = 13
        '
        'TBTauxChange
        '
        Me.TBTauxChange.Location = New System.Drawing.Point(88, 382)
        Me.TBTauxChange.Name = "TBTauxChange"
        Me.TBTauxChange.Size = New System.Drawing.Size(75, 20)
        Me.TBTauxChange.TabIndex = 13
        '
        'TBBourseEstimation
        '
        Me.TBBourseEstimation.Location = New System.Drawing.Point(68, 276)
        Me.TBBourseEstimation.Name = "TBBourseEstimation"
        Me.TBBourseEstimation.Size = New System.Drawing.Size(75, 20)
        Me.TBBourseEstimation.TabIndex = 13
        '
        'TBQte
        '
        Me.TBQte.Location = New System.Drawing.Point(68, 254)
        Me.TBQte.Name = "TBQte"
        Me.TBQte.Size = New System.Drawing.Size(75, 20)
        Me.TBQte.TabIndex = 13
        Me.TBQte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BRecalcule
        '
        Me.BRecalcule.Location = New System.Drawing.Point(142, 445)
        Me.BRecalcule.Name = "BRecalcule"
        Me.BRecalcule.Size = New System.Drawing.Size(75, 46)
        Me.BRecalcule.TabIndex = 12
        Me.BRecalcule.Text = "Recalculer"
        Me.BRecalcule.UseVisualStyleBackColor = True
        '
        'LNet
        '
        Me.LNet.Location = New System.Drawing.Point(183, 465)
        Me.LNet.Name = "LNet"
        Me.LNet.Size = New System.Drawing.Size(100, 13)
        Me.LNet.TabIndex = 11
        Me.LNet.Text = "Net"
        Me.LNet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGVDev
        '
        Me.DGVDev.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVDev.Location = New System.Drawing.Point(12, 150)
        Me.DGVDev.Name = "DGVDev"
        Me.DGVDev.Size = New System.Drawing.Size(144, 98)
        Me.DGVDev.TabIndex = 0
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(173, 411)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(107, 13)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Coût change sur frais"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(180, 257)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 13)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "Valeur"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(24, 385)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(52, 13)
        Me.Label40.TabIndex = 11
        Me.Label40.Text = "%Change"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(173, 385)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(105, 13)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "Coût change sur titre"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(9, 133)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(119, 13)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Devise ( pour 1 EURO )"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(24, 411)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(58, 13)
        Me.Label41.TabIndex = 11
        Me.Label41.Text = "%Courtage"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(225, 433)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(50, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Courtage"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(15, 304)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "Total"
        '
        'DGVFrFix
        '
        Me.DGVFrFix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVFrFix.Location = New System.Drawing.Point(12, 42)
        Me.DGVFrFix.Name = "DGVFrFix"
        Me.DGVFrFix.Size = New System.Drawing.Size(388, 88)
        Me.DGVFrFix.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(359, 465)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "EURO"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(359, 437)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(38, 13)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "EURO"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(359, 411)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 13)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "EURO"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(359, 385)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 13)
        Me.Label29.TabIndex = 11
        Me.Label29.Text = "EURO"
        '
        'LDev3
        '
        Me.LDev3.AutoSize = True
        Me.LDev3.Location = New System.Drawing.Point(300, 257)
        Me.LDev3.Name = "LDev3"
        Me.LDev3.Size = New System.Drawing.Size(39, 13)
        Me.LDev3.TabIndex = 11
        Me.LDev3.Text = "LDev3"
        '
        'LDev2
        '
        Me.LDev2.AutoSize = True
        Me.LDev2.Location = New System.Drawing.Point(144, 328)
        Me.LDev2.Name = "LDev2"
        Me.LDev2.Size = New System.Drawing.Size(39, 13)
        Me.LDev2.TabIndex = 11
        Me.LDev2.Text = "LDev2"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(359, 358)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(38, 13)
        Me.Label32.TabIndex = 11
        Me.Label32.Text = "EURO"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(359, 330)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 13)
        Me.Label35.TabIndex = 11
        Me.Label35.Text = "EURO"
        '
        'LDev1
        '
        Me.LDev1.AutoSize = True
        Me.LDev1.Location = New System.Drawing.Point(144, 303)
        Me.LDev1.Name = "LDev1"
        Me.LDev1.Size = New System.Drawing.Size(39, 13)
        Me.LDev1.TabIndex = 11
        Me.LDev1.Text = "LDev1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(359, 304)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "EURO"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(15, 328)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Fr.Fix"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(220, 358)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(60, 13)
        Me.Label36.TabIndex = 11
        Me.Label36.Text = "Frais suppl."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(192, 329)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 13)
        Me.Label34.TabIndex = 11
        Me.Label34.Text = "Cours "
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(20, 357)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(43, 13)
        Me.Label33.TabIndex = 11
        Me.Label33.Text = "Courtier"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(192, 303)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 13)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "Cours "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(15, 279)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Bourse"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 259)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Qté"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(9, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 13)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Frais de bourse"
        '
        'DGVFrVar
        '
        Me.DGVFrVar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVFrVar.Location = New System.Drawing.Point(162, 149)
        Me.DGVFrVar.Name = "DGVFrVar"
        Me.DGVFrVar.Size = New System.Drawing.Size(238, 99)
        Me.DGVFrVar.TabIndex = 0
        '
        'LEvaluation
        '
        Me.LEvaluation.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LEvaluation.Location = New System.Drawing.Point(278, 16)
        Me.LEvaluation.Name = "LEvaluation"
        Me.LEvaluation.Size = New System.Drawing.Size(119, 23)
        Me.LEvaluation.TabIndex = 11
        Me.LEvaluation.Text = "AchatVente"
        Me.LEvaluation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(159, 133)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Frais de courtage"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.DGVLista)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 203)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(980, 318)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.BFin)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.BClearDGVSelection)
        Me.GroupBox7.Controls.Add(Me.TBIndex)
        Me.GroupBox7.Controls.Add(Me.BRegistrarDatos)
        Me.GroupBox7.Controls.Add(Me.BCargarDatos)
        Me.GroupBox7.Controls.Add(Me.TBFichDatos)
        Me.GroupBox7.Controls.Add(Me.LNombreFichDatos)
        Me.GroupBox7.Location = New System.Drawing.Point(15, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(763, 45)
        Me.GroupBox7.TabIndex = 20
        Me.GroupBox7.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TBenef)
        Me.GroupBox8.Controls.Add(Me.LBDatePrec)
        Me.GroupBox8.Controls.Add(Me.TBValPrec)
        Me.GroupBox8.Location = New System.Drawing.Point(784, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(211, 45)
        Me.GroupBox8.TabIndex = 21
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Cours précédent"
        '
        'TBenef
        '
        Me.TBenef.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TBenef.Location = New System.Drawing.Point(67, 19)
        Me.TBenef.Name = "TBenef"
        Me.TBenef.Size = New System.Drawing.Size(56, 13)
        Me.TBenef.TabIndex = 15
        Me.TBenef.Text = "Benef"
        '
        'LBDatePrec
        '
        Me.LBDatePrec.AutoSize = True
        Me.LBDatePrec.Location = New System.Drawing.Point(9, 21)
        Me.LBDatePrec.Name = "LBDatePrec"
        Me.LBDatePrec.Size = New System.Drawing.Size(52, 13)
        Me.LBDatePrec.TabIndex = 14
        Me.LBDatePrec.Text = "DatePrec"
        '
        'TBValPrec
        '
        Me.TBValPrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBValPrec.Location = New System.Drawing.Point(129, 16)
        Me.TBValPrec.Name = "TBValPrec"
        Me.TBValPrec.Size = New System.Drawing.Size(74, 20)
        Me.TBValPrec.TabIndex = 13
        Me.TBValPrec.Text = "valPrec"
        '
        'FBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1425, 533)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FBase"
        Me.Text = "Suivi de titres"
        CType(Me.DGVLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GRProfit.ResumeLayout(False)
        Me.GRProfit.PerformLayout()
        CType(Me.DGVDev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVFrFix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGVFrVar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
