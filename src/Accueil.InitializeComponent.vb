Partial Public Class Accueil
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Accueil))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuParc = New System.Windows.Forms.MenuItem
        Me.MenuParcAssol = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuParcTout = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuParcPlan = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuParcCarto = New System.Windows.Forms.MenuItem
        Me.MenuEnr = New System.Windows.Forms.MenuItem
        Me.MenuEnrInter = New System.Windows.Forms.MenuItem
        Me.MenuEnrSemPlant = New System.Windows.Forms.MenuItem
        Me.MenuEnrEngraisPlans = New System.Windows.Forms.MenuItem
        Me.MenuEnrEngrais = New System.Windows.Forms.MenuItem
        Me.MenuEnrHerb = New System.Windows.Forms.MenuItem
        Me.MenuEnrInsect = New System.Windows.Forms.MenuItem
        Me.MenuEnrFongi = New System.Windows.Forms.MenuItem
        Me.MenuEnrDivers = New System.Windows.Forms.MenuItem
        Me.MenuEnrIrrig = New System.Windows.Forms.MenuItem
        Me.MenuCons = New System.Windows.Forms.MenuItem
        Me.MenuConsInter = New System.Windows.Forms.MenuItem
        Me.MenuConsSemPlant = New System.Windows.Forms.MenuItem
        Me.MenuConsEngrais = New System.Windows.Forms.MenuItem
        Me.MenuConsHerb = New System.Windows.Forms.MenuItem
        Me.MenuConsInsect = New System.Windows.Forms.MenuItem
        Me.MenuConsFongi = New System.Windows.Forms.MenuItem
        Me.MenuConsDivers = New System.Windows.Forms.MenuItem
        Me.MenuConsIrrig = New System.Windows.Forms.MenuItem
        Me.MenuConsRecolte = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuConsHistoGen = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuConsRecents = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuConsCampagne = New System.Windows.Forms.MenuItem
        Me.MenuConsCourParc = New System.Windows.Forms.MenuItem
        Me.MenuRotation = New System.Windows.Forms.MenuItem
        Me.MenuAide = New System.Windows.Forms.MenuItem
        Me.MenuQuitter = New System.Windows.Forms.MenuItem
        Me.TextTotSAUE = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextTotSAU = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonAnSuiv = New System.Windows.Forms.Button
        Me.TextCampagne = New System.Windows.Forms.TextBox
        Me.ButtonAnPrec = New System.Windows.Forms.Button
        Me.LeSIP = New Microsoft.WindowsCE.Forms.InputPanel
        Me.ListCourParc = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader
        Me.ListHisto = New System.Windows.Forms.ListView
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader
        Me.ListParc = New System.Windows.Forms.ListView
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader
        Me.PanelEnr = New System.Windows.Forms.Panel
        Me.PanelEnrNPK = New System.Windows.Forms.Panel
        Me.TextEnrK = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextEnrP = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextEnrN = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextEnrHa = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextEnrNoProd = New System.Windows.Forms.TextBox
        Me.ButtonAnnulEnrProd = New System.Windows.Forms.Button
        Me.ButtonEnr = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabelEnrQteTot = New System.Windows.Forms.Label
        Me.LabelEnrQteHa = New System.Windows.Forms.Label
        Me.TextEnrObs = New System.Windows.Forms.TextBox
        Me.TextEnrQteTot = New System.Windows.Forms.TextBox
        Me.TextEnrQteHa = New System.Windows.Forms.TextBox
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.PanelEnrSem = New System.Windows.Forms.Panel
        Me.ButtonEnrSem = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextEnrSemObs = New System.Windows.Forms.TextBox
        Me.TextEnrSemDml = New System.Windows.Forms.TextBox
        Me.TextEnrSemDm2 = New System.Windows.Forms.TextBox
        Me.TextEnrSemDHa = New System.Windows.Forms.TextBox
        Me.TextEnrSemQteTot = New System.Windows.Forms.TextBox
        Me.TextEnrSemQteHa = New System.Windows.Forms.TextBox
        Me.Label02 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.TextEnrVariété = New System.Windows.Forms.TextBox
        Me.TextEnrCulture = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.PanelListe = New System.Windows.Forms.Panel
        Me.ButtonAnnulListeProd = New System.Windows.Forms.Button
        Me.ListProduit = New System.Windows.Forms.ListView
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader
        Me.PanelConsNPK = New System.Windows.Forms.Panel
        Me.TextConsK = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextConsP = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextConsN = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelConsDate = New System.Windows.Forms.Label
        Me.LabelConsParc = New System.Windows.Forms.Label
        Me.LabelConsIntit = New System.Windows.Forms.Label
        Me.TextConsDate = New System.Windows.Forms.TextBox
        Me.TextConsParc = New System.Windows.Forms.TextBox
        Me.TextConsIntit = New System.Windows.Forms.TextBox
        Me.TextConsObs = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextConsCamp = New System.Windows.Forms.TextBox
        Me.TextConsSup = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ButtonConsTitre = New System.Windows.Forms.Button
        Me.PanelCons = New System.Windows.Forms.Panel
        Me.PanelConsSem = New System.Windows.Forms.Panel
        Me.TextConsDensDl = New System.Windows.Forms.TextBox
        Me.TextConsDensDm = New System.Windows.Forms.TextBox
        Me.TextConsDensHa = New System.Windows.Forms.TextBox
        Me.TextConsSemTot = New System.Windows.Forms.TextBox
        Me.TextConsSemHa = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextConsVariété = New System.Windows.Forms.TextBox
        Me.TextConsCulture = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.PanelConsTemps = New System.Windows.Forms.Panel
        Me.TextConsHeuresTot = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextConsHeuresHa = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.PanelConsQte = New System.Windows.Forms.Panel
        Me.LabelConsQteHa = New System.Windows.Forms.Label
        Me.LabelConsQteTot = New System.Windows.Forms.Label
        Me.TextConsQteTot = New System.Windows.Forms.TextBox
        Me.TextConsQteHa = New System.Windows.Forms.TextBox
        Me.ListAssol = New System.Windows.Forms.ListView
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader
        Me.TextManuel = New System.Windows.Forms.TextBox
        Me.PanelEnr.SuspendLayout()
        Me.PanelEnrNPK.SuspendLayout()
        Me.PanelEnrSem.SuspendLayout()
        Me.PanelListe.SuspendLayout()
        Me.PanelConsNPK.SuspendLayout()
        Me.PanelCons.SuspendLayout()
        Me.PanelConsSem.SuspendLayout()
        Me.PanelConsTemps.SuspendLayout()
        Me.PanelConsQte.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuParc)
        Me.mainMenu1.MenuItems.Add(Me.MenuEnr)
        Me.mainMenu1.MenuItems.Add(Me.MenuCons)
        Me.mainMenu1.MenuItems.Add(Me.MenuRotation)
        Me.mainMenu1.MenuItems.Add(Me.MenuAide)
        Me.mainMenu1.MenuItems.Add(Me.MenuQuitter)
        '
        'MenuParc
        '
        Me.MenuParc.MenuItems.Add(Me.MenuParcAssol)
        Me.MenuParc.MenuItems.Add(Me.MenuItem6)
        Me.MenuParc.MenuItems.Add(Me.MenuParcTout)
        Me.MenuParc.MenuItems.Add(Me.MenuItem5)
        Me.MenuParc.MenuItems.Add(Me.MenuParcPlan)
        Me.MenuParc.MenuItems.Add(Me.MenuItem1)
        Me.MenuParc.MenuItems.Add(Me.MenuParcCarto)
        Me.MenuParc.Text = "Parcelles"
        '
        'MenuParcAssol
        '
        Me.MenuParcAssol.Text = "Assolement"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "-"
        '
        'MenuParcTout
        '
        Me.MenuParcTout.Text = "Liste Parcelles"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "-"
        '
        'MenuParcPlan
        '
        Me.MenuParcPlan.Text = "Plans"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'MenuParcCarto
        '
        Me.MenuParcCarto.Text = "Cartographie"
        '
        'MenuEnr
        '
        Me.MenuEnr.Enabled = False
        Me.MenuEnr.MenuItems.Add(Me.MenuEnrInter)
        Me.MenuEnr.MenuItems.Add(Me.MenuEnrSemPlant)
        Me.MenuEnr.MenuItems.Add(Me.MenuEnrEngraisPlans)
        Me.MenuEnr.MenuItems.Add(Me.MenuEnrEngrais)
        Me.MenuEnr.MenuItems.Add(Me.MenuEnrHerb)
        Me.MenuEnr.MenuItems.Add(Me.MenuEnrInsect)
        Me.MenuEnr.MenuItems.Add(Me.MenuEnrFongi)
        Me.MenuEnr.MenuItems.Add(Me.MenuEnrDivers)
        Me.MenuEnr.MenuItems.Add(Me.MenuEnrIrrig)
        Me.MenuEnr.Text = "Enregistrer"
        '
        'MenuEnrInter
        '
        Me.MenuEnrInter.Text = "Interventions"
        '
        'MenuEnrSemPlant
        '
        Me.MenuEnrSemPlant.Text = "Semis, Plantations"
        '
        'MenuEnrEngraisPlans
        '
        Me.MenuEnrEngraisPlans.Text = "Engrais et Amendements (Plans de fertilisation)"
        '
        'MenuEnrEngrais
        '
        Me.MenuEnrEngrais.Text = "Engrais et Amendements"
        '
        'MenuEnrHerb
        '
        Me.MenuEnrHerb.Text = "Herbicides"
        '
        'MenuEnrInsect
        '
        Me.MenuEnrInsect.Text = "Insecticides"
        '
        'MenuEnrFongi
        '
        Me.MenuEnrFongi.Text = "Fongicides"
        '
        'MenuEnrDivers
        '
        Me.MenuEnrDivers.Text = "Apports divers"
        '
        'MenuEnrIrrig
        '
        Me.MenuEnrIrrig.Text = "Irrigations"
        '
        'MenuCons
        '
        Me.MenuCons.MenuItems.Add(Me.MenuConsInter)
        Me.MenuCons.MenuItems.Add(Me.MenuConsSemPlant)
        Me.MenuCons.MenuItems.Add(Me.MenuConsEngrais)
        Me.MenuCons.MenuItems.Add(Me.MenuConsHerb)
        Me.MenuCons.MenuItems.Add(Me.MenuConsInsect)
        Me.MenuCons.MenuItems.Add(Me.MenuConsFongi)
        Me.MenuCons.MenuItems.Add(Me.MenuConsDivers)
        Me.MenuCons.MenuItems.Add(Me.MenuConsIrrig)
        Me.MenuCons.MenuItems.Add(Me.MenuConsRecolte)
        Me.MenuCons.MenuItems.Add(Me.MenuItem2)
        Me.MenuCons.MenuItems.Add(Me.MenuConsHistoGen)
        Me.MenuCons.MenuItems.Add(Me.MenuItem3)
        Me.MenuCons.MenuItems.Add(Me.MenuConsRecents)
        Me.MenuCons.MenuItems.Add(Me.MenuItem4)
        Me.MenuCons.MenuItems.Add(Me.MenuConsCampagne)
        Me.MenuCons.MenuItems.Add(Me.MenuConsCourParc)
        Me.MenuCons.Text = "Consulter"
        '
        'MenuConsInter
        '
        Me.MenuConsInter.Text = "Interventions"
        '
        'MenuConsSemPlant
        '
        Me.MenuConsSemPlant.Text = "Semis, Plantations"
        '
        'MenuConsEngrais
        '
        Me.MenuConsEngrais.Text = "Engrais et Amendements"
        '
        'MenuConsHerb
        '
        Me.MenuConsHerb.Text = "Herbicides"
        '
        'MenuConsInsect
        '
        Me.MenuConsInsect.Text = "Insecticides"
        '
        'MenuConsFongi
        '
        Me.MenuConsFongi.Text = "Fongicides"
        '
        'MenuConsDivers
        '
        Me.MenuConsDivers.Text = "Apports Divers"
        '
        'MenuConsIrrig
        '
        Me.MenuConsIrrig.Text = "Irrigations"
        '
        'MenuConsRecolte
        '
        Me.MenuConsRecolte.Text = "Récoltes"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
        '
        'MenuConsHistoGen
        '
        Me.MenuConsHistoGen.Text = "Historique Général"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'MenuConsRecents
        '
        Me.MenuConsRecents.Checked = True
        Me.MenuConsRecents.Text = "Récents (non récupérés)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'MenuConsCampagne
        '
        Me.MenuConsCampagne.Text = "Campagne en cours"
        '
        'MenuConsCourParc
        '
        Me.MenuConsCourParc.Text = "Parcelles en cours"
        '
        'MenuRotation
        '
        Me.MenuRotation.Text = " *"
        '
        'MenuAide
        '
        Me.MenuAide.Text = " ? "
        '
        'MenuQuitter
        '
        Me.MenuQuitter.Text = " X"
        '
        'TextTotSAUE
        '
        Me.TextTotSAUE.BackColor = System.Drawing.Color.Gainsboro
        Me.TextTotSAUE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextTotSAUE.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextTotSAUE.Location = New System.Drawing.Point(198, 2)
        Me.TextTotSAUE.MaxLength = 6
        Me.TextTotSAUE.Name = "TextTotSAUE"
        Me.TextTotSAUE.Size = New System.Drawing.Size(40, 19)
        Me.TextTotSAUE.TabIndex = 37
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label6.Location = New System.Drawing.Point(159, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 17)
        Me.Label6.Text = "SAUE:"
        '
        'TextTotSAU
        '
        Me.TextTotSAU.BackColor = System.Drawing.Color.Gainsboro
        Me.TextTotSAU.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextTotSAU.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextTotSAU.Location = New System.Drawing.Point(115, 2)
        Me.TextTotSAU.MaxLength = 6
        Me.TextTotSAU.Name = "TextTotSAU"
        Me.TextTotSAU.Size = New System.Drawing.Size(40, 19)
        Me.TextTotSAU.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label1.Location = New System.Drawing.Point(85, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 17)
        Me.Label1.Text = "SAU:"
        '
        'ButtonAnSuiv
        '
        Me.ButtonAnSuiv.BackColor = System.Drawing.SystemColors.Info
        Me.ButtonAnSuiv.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ButtonAnSuiv.ForeColor = System.Drawing.Color.Red
        Me.ButtonAnSuiv.Location = New System.Drawing.Point(56, 1)
        Me.ButtonAnSuiv.Name = "ButtonAnSuiv"
        Me.ButtonAnSuiv.Size = New System.Drawing.Size(22, 15)
        Me.ButtonAnSuiv.TabIndex = 37
        Me.ButtonAnSuiv.Text = ">>"
        '
        'TextCampagne
        '
        Me.TextCampagne.BackColor = System.Drawing.Color.Gainsboro
        Me.TextCampagne.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextCampagne.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.TextCampagne.ForeColor = System.Drawing.Color.Red
        Me.TextCampagne.Location = New System.Drawing.Point(24, 2)
        Me.TextCampagne.MaxLength = 5
        Me.TextCampagne.Name = "TextCampagne"
        Me.TextCampagne.Size = New System.Drawing.Size(30, 19)
        Me.TextCampagne.TabIndex = 37
        '
        'ButtonAnPrec
        '
        Me.ButtonAnPrec.BackColor = System.Drawing.SystemColors.Info
        Me.ButtonAnPrec.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ButtonAnPrec.ForeColor = System.Drawing.Color.Red
        Me.ButtonAnPrec.Location = New System.Drawing.Point(0, 1)
        Me.ButtonAnPrec.Name = "ButtonAnPrec"
        Me.ButtonAnPrec.Size = New System.Drawing.Size(22, 15)
        Me.ButtonAnPrec.TabIndex = 38
        Me.ButtonAnPrec.Text = "<<"
        '
        'ListCourParc
        '
        Me.ListCourParc.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.ListCourParc.BackColor = System.Drawing.Color.White
        Me.ListCourParc.Columns.Add(Me.ColumnHeader1)
        Me.ListCourParc.Columns.Add(Me.ColumnHeader2)
        Me.ListCourParc.Columns.Add(Me.ColumnHeader3)
        Me.ListCourParc.Columns.Add(Me.ColumnHeader4)
        Me.ListCourParc.Columns.Add(Me.ColumnHeader5)
        Me.ListCourParc.Columns.Add(Me.ColumnHeader6)
        Me.ListCourParc.Columns.Add(Me.ColumnHeader7)
        Me.ListCourParc.Columns.Add(Me.ColumnHeader8)
        Me.ListCourParc.Columns.Add(Me.ColumnHeader9)
        Me.ListCourParc.Columns.Add(Me.ColumnHeader27)
        Me.ListCourParc.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ListCourParc.FullRowSelect = True
        Me.ListCourParc.Location = New System.Drawing.Point(0, 17)
        Me.ListCourParc.Name = "ListCourParc"
        Me.ListCourParc.Size = New System.Drawing.Size(238, 250)
        Me.ListCourParc.TabIndex = 42
        Me.ListCourParc.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "N°Enr"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Registre"
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Ilôt"
        Me.ColumnHeader3.Width = 30
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Parcelle"
        Me.ColumnHeader4.Width = 140
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "SAU"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 50
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "SAUE"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 50
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Année"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Culture"
        Me.ColumnHeader8.Width = 140
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Famille"
        Me.ColumnHeader9.Width = 140
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Plan"
        Me.ColumnHeader27.Width = 50
        '
        'ListHisto
        '
        Me.ListHisto.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListHisto.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.ListHisto.Columns.Add(Me.ColumnHeader20)
        Me.ListHisto.Columns.Add(Me.ColumnHeader21)
        Me.ListHisto.Columns.Add(Me.ColumnHeader22)
        Me.ListHisto.Columns.Add(Me.ColumnHeader23)
        Me.ListHisto.Columns.Add(Me.ColumnHeader24)
        Me.ListHisto.Columns.Add(Me.ColumnHeader25)
        Me.ListHisto.Columns.Add(Me.ColumnHeader26)
        Me.ListHisto.FullRowSelect = True
        Me.ListHisto.Location = New System.Drawing.Point(0, 17)
        Me.ListHisto.Name = "ListHisto"
        Me.ListHisto.Size = New System.Drawing.Size(240, 249)
        Me.ListHisto.TabIndex = 43
        Me.ListHisto.View = System.Windows.Forms.View.Details
        Me.ListHisto.Visible = False
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "NoEnr"
        Me.ColumnHeader20.Width = 0
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Date"
        Me.ColumnHeader21.Width = 80
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Parcelle"
        Me.ColumnHeader22.Width = 200
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Inter"
        Me.ColumnHeader23.Width = 80
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Intitulé"
        Me.ColumnHeader24.Width = 250
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "NoInter"
        Me.ColumnHeader25.Width = 0
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "NoParc"
        Me.ColumnHeader26.Width = 0
        '
        'ListParc
        '
        Me.ListParc.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.ListParc.BackColor = System.Drawing.SystemColors.GrayText
        Me.ListParc.Columns.Add(Me.ColumnHeader10)
        Me.ListParc.Columns.Add(Me.ColumnHeader11)
        Me.ListParc.Columns.Add(Me.ColumnHeader12)
        Me.ListParc.Columns.Add(Me.ColumnHeader13)
        Me.ListParc.Columns.Add(Me.ColumnHeader14)
        Me.ListParc.Columns.Add(Me.ColumnHeader15)
        Me.ListParc.Columns.Add(Me.ColumnHeader16)
        Me.ListParc.Columns.Add(Me.ColumnHeader17)
        Me.ListParc.Columns.Add(Me.ColumnHeader18)
        Me.ListParc.Columns.Add(Me.ColumnHeader19)
        Me.ListParc.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ListParc.FullRowSelect = True
        Me.ListParc.Location = New System.Drawing.Point(0, 150)
        Me.ListParc.Name = "ListParc"
        Me.ListParc.Size = New System.Drawing.Size(238, 118)
        Me.ListParc.TabIndex = 44
        Me.ListParc.View = System.Windows.Forms.View.Details
        Me.ListParc.Visible = False
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "N°Enr"
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Registre"
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Ilôt"
        Me.ColumnHeader12.Width = 30
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Parcelle"
        Me.ColumnHeader13.Width = 140
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "SAU"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 50
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "SAUE"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader15.Width = 50
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Année"
        Me.ColumnHeader16.Width = 0
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Culture"
        Me.ColumnHeader17.Width = 120
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Famille"
        Me.ColumnHeader18.Width = 120
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Plan"
        Me.ColumnHeader19.Width = 50
        '
        'PanelEnr
        '
        Me.PanelEnr.BackColor = System.Drawing.SystemColors.Info
        Me.PanelEnr.Controls.Add(Me.PanelEnrNPK)
        Me.PanelEnr.Controls.Add(Me.TextEnrHa)
        Me.PanelEnr.Controls.Add(Me.Label5)
        Me.PanelEnr.Controls.Add(Me.TextEnrNoProd)
        Me.PanelEnr.Controls.Add(Me.ButtonAnnulEnrProd)
        Me.PanelEnr.Controls.Add(Me.ButtonEnr)
        Me.PanelEnr.Controls.Add(Me.Label3)
        Me.PanelEnr.Controls.Add(Me.LabelEnrQteTot)
        Me.PanelEnr.Controls.Add(Me.LabelEnrQteHa)
        Me.PanelEnr.Controls.Add(Me.TextEnrObs)
        Me.PanelEnr.Controls.Add(Me.TextEnrQteTot)
        Me.PanelEnr.Controls.Add(Me.TextEnrQteHa)
        Me.PanelEnr.Controls.Add(Me.DateTimePicker)
        Me.PanelEnr.Controls.Add(Me.PanelEnrSem)
        Me.PanelEnr.Location = New System.Drawing.Point(0, 17)
        Me.PanelEnr.Name = "PanelEnr"
        Me.PanelEnr.Size = New System.Drawing.Size(240, 181)
        '
        'PanelEnrNPK
        '
        Me.PanelEnrNPK.BackColor = System.Drawing.SystemColors.Info
        Me.PanelEnrNPK.Controls.Add(Me.TextEnrK)
        Me.PanelEnrNPK.Controls.Add(Me.Label7)
        Me.PanelEnrNPK.Controls.Add(Me.TextEnrP)
        Me.PanelEnrNPK.Controls.Add(Me.Label8)
        Me.PanelEnrNPK.Controls.Add(Me.TextEnrN)
        Me.PanelEnrNPK.Controls.Add(Me.Label9)
        Me.PanelEnrNPK.Location = New System.Drawing.Point(3, 70)
        Me.PanelEnrNPK.Name = "PanelEnrNPK"
        Me.PanelEnrNPK.Size = New System.Drawing.Size(234, 26)
        Me.PanelEnrNPK.Visible = False
        '
        'TextEnrK
        '
        Me.TextEnrK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrK.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrK.Location = New System.Drawing.Point(203, 3)
        Me.TextEnrK.MaxLength = 8
        Me.TextEnrK.Name = "TextEnrK"
        Me.TextEnrK.Size = New System.Drawing.Size(25, 19)
        Me.TextEnrK.TabIndex = 60
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(164, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 19)
        Me.Label7.Text = "K/ha:"
        '
        'TextEnrP
        '
        Me.TextEnrP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrP.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrP.Location = New System.Drawing.Point(116, 3)
        Me.TextEnrP.MaxLength = 8
        Me.TextEnrP.Name = "TextEnrP"
        Me.TextEnrP.Size = New System.Drawing.Size(25, 19)
        Me.TextEnrP.TabIndex = 57
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(82, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 19)
        Me.Label8.Text = "P/ha:"
        '
        'TextEnrN
        '
        Me.TextEnrN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrN.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrN.Location = New System.Drawing.Point(40, 3)
        Me.TextEnrN.MaxLength = 8
        Me.TextEnrN.Name = "TextEnrN"
        Me.TextEnrN.Size = New System.Drawing.Size(25, 19)
        Me.TextEnrN.TabIndex = 54
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(4, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 19)
        Me.Label9.Text = "N/ha:"
        '
        'TextEnrHa
        '
        Me.TextEnrHa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrHa.Enabled = False
        Me.TextEnrHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrHa.Location = New System.Drawing.Point(192, 20)
        Me.TextEnrHa.MaxLength = 8
        Me.TextEnrHa.Name = "TextEnrHa"
        Me.TextEnrHa.Size = New System.Drawing.Size(42, 19)
        Me.TextEnrHa.TabIndex = 45
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label5.Location = New System.Drawing.Point(162, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 15)
        Me.Label5.Text = "Ha:"
        '
        'TextEnrNoProd
        '
        Me.TextEnrNoProd.Location = New System.Drawing.Point(193, 133)
        Me.TextEnrNoProd.Name = "TextEnrNoProd"
        Me.TextEnrNoProd.Size = New System.Drawing.Size(42, 21)
        Me.TextEnrNoProd.TabIndex = 39
        Me.TextEnrNoProd.Visible = False
        '
        'ButtonAnnulEnrProd
        '
        Me.ButtonAnnulEnrProd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonAnnulEnrProd.Location = New System.Drawing.Point(0, 0)
        Me.ButtonAnnulEnrProd.Name = "ButtonAnnulEnrProd"
        Me.ButtonAnnulEnrProd.Size = New System.Drawing.Size(240, 15)
        Me.ButtonAnnulEnrProd.TabIndex = 29
        '
        'ButtonEnr
        '
        Me.ButtonEnr.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonEnr.Location = New System.Drawing.Point(210, 150)
        Me.ButtonEnr.Name = "ButtonEnr"
        Me.ButtonEnr.Size = New System.Drawing.Size(27, 17)
        Me.ButtonEnr.TabIndex = 22
        Me.ButtonEnr.Text = " OK"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label3.Location = New System.Drawing.Point(12, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 19)
        Me.Label3.Text = "Obs"
        '
        'LabelEnrQteTot
        '
        Me.LabelEnrQteTot.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelEnrQteTot.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.LabelEnrQteTot.Location = New System.Drawing.Point(130, 50)
        Me.LabelEnrQteTot.Name = "LabelEnrQteTot"
        Me.LabelEnrQteTot.Size = New System.Drawing.Size(45, 19)
        Me.LabelEnrQteTot.Text = "Qté Tot:"
        '
        'LabelEnrQteHa
        '
        Me.LabelEnrQteHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelEnrQteHa.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.LabelEnrQteHa.Location = New System.Drawing.Point(11, 50)
        Me.LabelEnrQteHa.Name = "LabelEnrQteHa"
        Me.LabelEnrQteHa.Size = New System.Drawing.Size(42, 19)
        Me.LabelEnrQteHa.Text = "Qté/ha:"
        '
        'TextEnrObs
        '
        Me.TextEnrObs.Location = New System.Drawing.Point(46, 100)
        Me.TextEnrObs.MaxLength = 80
        Me.TextEnrObs.Multiline = True
        Me.TextEnrObs.Name = "TextEnrObs"
        Me.TextEnrObs.Size = New System.Drawing.Size(191, 44)
        Me.TextEnrObs.TabIndex = 15
        '
        'TextEnrQteTot
        '
        Me.TextEnrQteTot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrQteTot.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrQteTot.Location = New System.Drawing.Point(181, 50)
        Me.TextEnrQteTot.MaxLength = 8
        Me.TextEnrQteTot.Name = "TextEnrQteTot"
        Me.TextEnrQteTot.Size = New System.Drawing.Size(56, 19)
        Me.TextEnrQteTot.TabIndex = 14
        '
        'TextEnrQteHa
        '
        Me.TextEnrQteHa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrQteHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrQteHa.Location = New System.Drawing.Point(66, 50)
        Me.TextEnrQteHa.MaxLength = 8
        Me.TextEnrQteHa.Name = "TextEnrQteHa"
        Me.TextEnrQteHa.Size = New System.Drawing.Size(56, 19)
        Me.TextEnrQteHa.TabIndex = 13
        '
        'DateTimePicker
        '
        Me.DateTimePicker.CustomFormat = ""
        Me.DateTimePicker.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.DateTimePicker.Location = New System.Drawing.Point(0, 20)
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.Size = New System.Drawing.Size(156, 20)
        Me.DateTimePicker.TabIndex = 4
        '
        'PanelEnrSem
        '
        Me.PanelEnrSem.BackColor = System.Drawing.SystemColors.Info
        Me.PanelEnrSem.Controls.Add(Me.ButtonEnrSem)
        Me.PanelEnrSem.Controls.Add(Me.Label29)
        Me.PanelEnrSem.Controls.Add(Me.TextEnrSemObs)
        Me.PanelEnrSem.Controls.Add(Me.TextEnrSemDml)
        Me.PanelEnrSem.Controls.Add(Me.TextEnrSemDm2)
        Me.PanelEnrSem.Controls.Add(Me.TextEnrSemDHa)
        Me.PanelEnrSem.Controls.Add(Me.TextEnrSemQteTot)
        Me.PanelEnrSem.Controls.Add(Me.TextEnrSemQteHa)
        Me.PanelEnrSem.Controls.Add(Me.Label02)
        Me.PanelEnrSem.Controls.Add(Me.Label4)
        Me.PanelEnrSem.Controls.Add(Me.Label24)
        Me.PanelEnrSem.Controls.Add(Me.Label25)
        Me.PanelEnrSem.Controls.Add(Me.TextEnrVariété)
        Me.PanelEnrSem.Controls.Add(Me.TextEnrCulture)
        Me.PanelEnrSem.Controls.Add(Me.Label26)
        Me.PanelEnrSem.Controls.Add(Me.Label28)
        Me.PanelEnrSem.Location = New System.Drawing.Point(0, 45)
        Me.PanelEnrSem.Name = "PanelEnrSem"
        Me.PanelEnrSem.Size = New System.Drawing.Size(237, 136)
        Me.PanelEnrSem.Visible = False
        '
        'ButtonEnrSem
        '
        Me.ButtonEnrSem.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonEnrSem.Location = New System.Drawing.Point(208, 105)
        Me.ButtonEnrSem.Name = "ButtonEnrSem"
        Me.ButtonEnrSem.Size = New System.Drawing.Size(27, 17)
        Me.ButtonEnrSem.TabIndex = 72
        Me.ButtonEnrSem.Text = " OK"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(4, 95)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(28, 19)
        Me.Label29.Text = "Obs"
        '
        'TextEnrSemObs
        '
        Me.TextEnrSemObs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrSemObs.Location = New System.Drawing.Point(49, 92)
        Me.TextEnrSemObs.Multiline = True
        Me.TextEnrSemObs.Name = "TextEnrSemObs"
        Me.TextEnrSemObs.Size = New System.Drawing.Size(154, 30)
        Me.TextEnrSemObs.TabIndex = 69
        '
        'TextEnrSemDml
        '
        Me.TextEnrSemDml.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrSemDml.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrSemDml.Location = New System.Drawing.Point(194, 70)
        Me.TextEnrSemDml.MaxLength = 8
        Me.TextEnrSemDml.Name = "TextEnrSemDml"
        Me.TextEnrSemDml.Size = New System.Drawing.Size(37, 19)
        Me.TextEnrSemDml.TabIndex = 60
        '
        'TextEnrSemDm2
        '
        Me.TextEnrSemDm2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrSemDm2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrSemDm2.Location = New System.Drawing.Point(122, 70)
        Me.TextEnrSemDm2.MaxLength = 8
        Me.TextEnrSemDm2.Name = "TextEnrSemDm2"
        Me.TextEnrSemDm2.Size = New System.Drawing.Size(37, 19)
        Me.TextEnrSemDm2.TabIndex = 59
        '
        'TextEnrSemDHa
        '
        Me.TextEnrSemDHa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrSemDHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrSemDHa.Location = New System.Drawing.Point(50, 70)
        Me.TextEnrSemDHa.MaxLength = 8
        Me.TextEnrSemDHa.Name = "TextEnrSemDHa"
        Me.TextEnrSemDHa.Size = New System.Drawing.Size(37, 19)
        Me.TextEnrSemDHa.TabIndex = 58
        '
        'TextEnrSemQteTot
        '
        Me.TextEnrSemQteTot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrSemQteTot.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrSemQteTot.Location = New System.Drawing.Point(171, 48)
        Me.TextEnrSemQteTot.MaxLength = 8
        Me.TextEnrSemQteTot.Name = "TextEnrSemQteTot"
        Me.TextEnrSemQteTot.Size = New System.Drawing.Size(61, 19)
        Me.TextEnrSemQteTot.TabIndex = 57
        '
        'TextEnrSemQteHa
        '
        Me.TextEnrSemQteHa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrSemQteHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrSemQteHa.Location = New System.Drawing.Point(50, 48)
        Me.TextEnrSemQteHa.MaxLength = 8
        Me.TextEnrSemQteHa.Name = "TextEnrSemQteHa"
        Me.TextEnrSemQteHa.Size = New System.Drawing.Size(37, 19)
        Me.TextEnrSemQteHa.TabIndex = 56
        '
        'Label02
        '
        Me.Label02.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label02.ForeColor = System.Drawing.Color.Black
        Me.Label02.Location = New System.Drawing.Point(166, 70)
        Me.Label02.Name = "Label02"
        Me.Label02.Size = New System.Drawing.Size(28, 19)
        Me.Label02.Text = "Dml"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(93, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 19)
        Me.Label4.Text = "Dm2"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(5, 71)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(42, 17)
        Me.Label24.Text = "DensHa"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(110, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 19)
        Me.Label25.Text = "Qte Tot"
        '
        'TextEnrVariété
        '
        Me.TextEnrVariété.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrVariété.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrVariété.Location = New System.Drawing.Point(50, 26)
        Me.TextEnrVariété.Name = "TextEnrVariété"
        Me.TextEnrVariété.ReadOnly = True
        Me.TextEnrVariété.Size = New System.Drawing.Size(181, 19)
        Me.TextEnrVariété.TabIndex = 15
        '
        'TextEnrCulture
        '
        Me.TextEnrCulture.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEnrCulture.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextEnrCulture.Location = New System.Drawing.Point(50, 3)
        Me.TextEnrCulture.Name = "TextEnrCulture"
        Me.TextEnrCulture.ReadOnly = True
        Me.TextEnrCulture.Size = New System.Drawing.Size(181, 19)
        Me.TextEnrCulture.TabIndex = 14
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(5, 28)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(39, 17)
        Me.Label26.Text = "Variété"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(4, 47)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 19)
        Me.Label28.Text = "Qte/ha"
        '
        'PanelListe
        '
        Me.PanelListe.Controls.Add(Me.ButtonAnnulListeProd)
        Me.PanelListe.Controls.Add(Me.ListProduit)
        Me.PanelListe.Location = New System.Drawing.Point(0, 17)
        Me.PanelListe.Name = "PanelListe"
        Me.PanelListe.Size = New System.Drawing.Size(240, 250)
        Me.PanelListe.Visible = False
        '
        'ButtonAnnulListeProd
        '
        Me.ButtonAnnulListeProd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonAnnulListeProd.Location = New System.Drawing.Point(0, 0)
        Me.ButtonAnnulListeProd.Name = "ButtonAnnulListeProd"
        Me.ButtonAnnulListeProd.Size = New System.Drawing.Size(240, 15)
        Me.ButtonAnnulListeProd.TabIndex = 32
        Me.ButtonAnnulListeProd.Text = "Liste des Herbicides                                    X"
        '
        'ListProduit
        '
        Me.ListProduit.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListProduit.Columns.Add(Me.ColumnHeader40)
        Me.ListProduit.Columns.Add(Me.ColumnHeader41)
        Me.ListProduit.Columns.Add(Me.ColumnHeader42)
        Me.ListProduit.Columns.Add(Me.ColumnHeader43)
        Me.ListProduit.Columns.Add(Me.ColumnHeader44)
        Me.ListProduit.Columns.Add(Me.ColumnHeader45)
        Me.ListProduit.Columns.Add(Me.ColumnHeader46)
        Me.ListProduit.Columns.Add(Me.ColumnHeader47)
        Me.ListProduit.Columns.Add(Me.ColumnHeader48)
        Me.ListProduit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ListProduit.FullRowSelect = True
        Me.ListProduit.Location = New System.Drawing.Point(0, 0)
        Me.ListProduit.Name = "ListProduit"
        Me.ListProduit.Size = New System.Drawing.Size(240, 250)
        Me.ListProduit.TabIndex = 31
        Me.ListProduit.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "No"
        Me.ColumnHeader40.Width = 0
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "Famille"
        Me.ColumnHeader41.Width = 0
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "Culture"
        Me.ColumnHeader42.Width = 0
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "Intitulé"
        Me.ColumnHeader43.Width = 180
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "/Ha"
        Me.ColumnHeader44.Width = 60
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "N"
        Me.ColumnHeader45.Width = 0
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "P"
        Me.ColumnHeader46.Width = 0
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "K"
        Me.ColumnHeader47.Width = 0
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "Observation"
        Me.ColumnHeader48.Width = 200
        '
        'PanelConsNPK
        '
        Me.PanelConsNPK.BackColor = System.Drawing.Color.Navy
        Me.PanelConsNPK.Controls.Add(Me.TextConsK)
        Me.PanelConsNPK.Controls.Add(Me.Label14)
        Me.PanelConsNPK.Controls.Add(Me.TextConsP)
        Me.PanelConsNPK.Controls.Add(Me.Label13)
        Me.PanelConsNPK.Controls.Add(Me.TextConsN)
        Me.PanelConsNPK.Controls.Add(Me.Label12)
        Me.PanelConsNPK.Location = New System.Drawing.Point(4, 122)
        Me.PanelConsNPK.Name = "PanelConsNPK"
        Me.PanelConsNPK.Size = New System.Drawing.Size(234, 26)
        Me.PanelConsNPK.Visible = False
        '
        'TextConsK
        '
        Me.TextConsK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConsK.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsK.Location = New System.Drawing.Point(203, 3)
        Me.TextConsK.MaxLength = 8
        Me.TextConsK.Name = "TextConsK"
        Me.TextConsK.Size = New System.Drawing.Size(25, 19)
        Me.TextConsK.TabIndex = 60
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label14.ForeColor = System.Drawing.SystemColors.Window
        Me.Label14.Location = New System.Drawing.Point(164, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 19)
        Me.Label14.Text = "K/ha:"
        '
        'TextConsP
        '
        Me.TextConsP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConsP.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsP.Location = New System.Drawing.Point(116, 3)
        Me.TextConsP.MaxLength = 8
        Me.TextConsP.Name = "TextConsP"
        Me.TextConsP.Size = New System.Drawing.Size(25, 19)
        Me.TextConsP.TabIndex = 57
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label13.ForeColor = System.Drawing.SystemColors.Window
        Me.Label13.Location = New System.Drawing.Point(82, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 19)
        Me.Label13.Text = "P/ha:"
        '
        'TextConsN
        '
        Me.TextConsN.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.TextConsN.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsN.Location = New System.Drawing.Point(40, 3)
        Me.TextConsN.MaxLength = 8
        Me.TextConsN.Name = "TextConsN"
        Me.TextConsN.Size = New System.Drawing.Size(25, 19)
        Me.TextConsN.TabIndex = 54
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label12.ForeColor = System.Drawing.SystemColors.Window
        Me.Label12.Location = New System.Drawing.Point(4, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 19)
        Me.Label12.Text = "N/ha:"
        '
        'LabelConsDate
        '
        Me.LabelConsDate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelConsDate.ForeColor = System.Drawing.Color.White
        Me.LabelConsDate.Location = New System.Drawing.Point(8, 24)
        Me.LabelConsDate.Name = "LabelConsDate"
        Me.LabelConsDate.Size = New System.Drawing.Size(41, 17)
        Me.LabelConsDate.Text = "Date"
        '
        'LabelConsParc
        '
        Me.LabelConsParc.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelConsParc.ForeColor = System.Drawing.Color.White
        Me.LabelConsParc.Location = New System.Drawing.Point(8, 48)
        Me.LabelConsParc.Name = "LabelConsParc"
        Me.LabelConsParc.Size = New System.Drawing.Size(41, 17)
        Me.LabelConsParc.Text = "Parcelle"
        '
        'LabelConsIntit
        '
        Me.LabelConsIntit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelConsIntit.ForeColor = System.Drawing.Color.White
        Me.LabelConsIntit.Location = New System.Drawing.Point(8, 72)
        Me.LabelConsIntit.Name = "LabelConsIntit"
        Me.LabelConsIntit.Size = New System.Drawing.Size(41, 17)
        Me.LabelConsIntit.Text = "Intitulé"
        '
        'TextConsDate
        '
        Me.TextConsDate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsDate.ForeColor = System.Drawing.Color.Black
        Me.TextConsDate.Location = New System.Drawing.Point(50, 21)
        Me.TextConsDate.Name = "TextConsDate"
        Me.TextConsDate.ReadOnly = True
        Me.TextConsDate.Size = New System.Drawing.Size(70, 19)
        Me.TextConsDate.TabIndex = 12
        '
        'TextConsParc
        '
        Me.TextConsParc.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsParc.Location = New System.Drawing.Point(50, 46)
        Me.TextConsParc.Name = "TextConsParc"
        Me.TextConsParc.ReadOnly = True
        Me.TextConsParc.Size = New System.Drawing.Size(181, 19)
        Me.TextConsParc.TabIndex = 13
        '
        'TextConsIntit
        '
        Me.TextConsIntit.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsIntit.Location = New System.Drawing.Point(50, 71)
        Me.TextConsIntit.Name = "TextConsIntit"
        Me.TextConsIntit.ReadOnly = True
        Me.TextConsIntit.Size = New System.Drawing.Size(181, 19)
        Me.TextConsIntit.TabIndex = 14
        '
        'TextConsObs
        '
        Me.TextConsObs.Location = New System.Drawing.Point(45, 203)
        Me.TextConsObs.MaxLength = 80
        Me.TextConsObs.Multiline = True
        Me.TextConsObs.Name = "TextConsObs"
        Me.TextConsObs.Size = New System.Drawing.Size(191, 48)
        Me.TextConsObs.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(8, 203)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 17)
        Me.Label10.Text = "Obs"
        '
        'TextConsCamp
        '
        Me.TextConsCamp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsCamp.ForeColor = System.Drawing.Color.Black
        Me.TextConsCamp.Location = New System.Drawing.Point(115, 22)
        Me.TextConsCamp.Name = "TextConsCamp"
        Me.TextConsCamp.ReadOnly = True
        Me.TextConsCamp.Size = New System.Drawing.Size(30, 19)
        Me.TextConsCamp.TabIndex = 27
        Me.TextConsCamp.Visible = False
        '
        'TextConsSup
        '
        Me.TextConsSup.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsSup.Location = New System.Drawing.Point(176, 21)
        Me.TextConsSup.Name = "TextConsSup"
        Me.TextConsSup.ReadOnly = True
        Me.TextConsSup.Size = New System.Drawing.Size(55, 19)
        Me.TextConsSup.TabIndex = 28
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(155, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 17)
        Me.Label11.Text = "Ha"
        '
        'ButtonConsTitre
        '
        Me.ButtonConsTitre.BackColor = System.Drawing.Color.Navy
        Me.ButtonConsTitre.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ButtonConsTitre.ForeColor = System.Drawing.Color.White
        Me.ButtonConsTitre.Location = New System.Drawing.Point(0, 0)
        Me.ButtonConsTitre.Name = "ButtonConsTitre"
        Me.ButtonConsTitre.Size = New System.Drawing.Size(238, 20)
        Me.ButtonConsTitre.TabIndex = 70
        '
        'PanelCons
        '
        Me.PanelCons.BackColor = System.Drawing.Color.Navy
        Me.PanelCons.Controls.Add(Me.PanelConsSem)
        Me.PanelCons.Controls.Add(Me.PanelConsTemps)
        Me.PanelCons.Controls.Add(Me.PanelConsQte)
        Me.PanelCons.Controls.Add(Me.ButtonConsTitre)
        Me.PanelCons.Controls.Add(Me.Label11)
        Me.PanelCons.Controls.Add(Me.TextConsSup)
        Me.PanelCons.Controls.Add(Me.TextConsCamp)
        Me.PanelCons.Controls.Add(Me.Label10)
        Me.PanelCons.Controls.Add(Me.TextConsObs)
        Me.PanelCons.Controls.Add(Me.TextConsIntit)
        Me.PanelCons.Controls.Add(Me.TextConsParc)
        Me.PanelCons.Controls.Add(Me.TextConsDate)
        Me.PanelCons.Controls.Add(Me.LabelConsIntit)
        Me.PanelCons.Controls.Add(Me.LabelConsParc)
        Me.PanelCons.Controls.Add(Me.LabelConsDate)
        Me.PanelCons.Controls.Add(Me.PanelConsNPK)
        Me.PanelCons.Location = New System.Drawing.Point(0, 17)
        Me.PanelCons.Name = "PanelCons"
        Me.PanelCons.Size = New System.Drawing.Size(240, 273)
        Me.PanelCons.Visible = False
        '
        'PanelConsSem
        '
        Me.PanelConsSem.BackColor = System.Drawing.Color.Navy
        Me.PanelConsSem.Controls.Add(Me.TextConsDensDl)
        Me.PanelConsSem.Controls.Add(Me.TextConsDensDm)
        Me.PanelConsSem.Controls.Add(Me.TextConsDensHa)
        Me.PanelConsSem.Controls.Add(Me.TextConsSemTot)
        Me.PanelConsSem.Controls.Add(Me.TextConsSemHa)
        Me.PanelConsSem.Controls.Add(Me.Label23)
        Me.PanelConsSem.Controls.Add(Me.Label22)
        Me.PanelConsSem.Controls.Add(Me.Label21)
        Me.PanelConsSem.Controls.Add(Me.Label20)
        Me.PanelConsSem.Controls.Add(Me.TextConsVariété)
        Me.PanelConsSem.Controls.Add(Me.TextConsCulture)
        Me.PanelConsSem.Controls.Add(Me.Label19)
        Me.PanelConsSem.Controls.Add(Me.Label18)
        Me.PanelConsSem.Controls.Add(Me.Label17)
        Me.PanelConsSem.Location = New System.Drawing.Point(0, 92)
        Me.PanelConsSem.Name = "PanelConsSem"
        Me.PanelConsSem.Size = New System.Drawing.Size(237, 104)
        Me.PanelConsSem.Visible = False
        '
        'TextConsDensDl
        '
        Me.TextConsDensDl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConsDensDl.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsDensDl.Location = New System.Drawing.Point(194, 79)
        Me.TextConsDensDl.MaxLength = 8
        Me.TextConsDensDl.Name = "TextConsDensDl"
        Me.TextConsDensDl.Size = New System.Drawing.Size(37, 19)
        Me.TextConsDensDl.TabIndex = 60
        '
        'TextConsDensDm
        '
        Me.TextConsDensDm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConsDensDm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsDensDm.Location = New System.Drawing.Point(122, 79)
        Me.TextConsDensDm.MaxLength = 8
        Me.TextConsDensDm.Name = "TextConsDensDm"
        Me.TextConsDensDm.Size = New System.Drawing.Size(37, 19)
        Me.TextConsDensDm.TabIndex = 59
        '
        'TextConsDensHa
        '
        Me.TextConsDensHa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConsDensHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsDensHa.Location = New System.Drawing.Point(50, 79)
        Me.TextConsDensHa.MaxLength = 8
        Me.TextConsDensHa.Name = "TextConsDensHa"
        Me.TextConsDensHa.Size = New System.Drawing.Size(37, 19)
        Me.TextConsDensHa.TabIndex = 58
        '
        'TextConsSemTot
        '
        Me.TextConsSemTot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConsSemTot.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsSemTot.Location = New System.Drawing.Point(171, 53)
        Me.TextConsSemTot.MaxLength = 8
        Me.TextConsSemTot.Name = "TextConsSemTot"
        Me.TextConsSemTot.Size = New System.Drawing.Size(61, 19)
        Me.TextConsSemTot.TabIndex = 57
        '
        'TextConsSemHa
        '
        Me.TextConsSemHa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConsSemHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsSemHa.Location = New System.Drawing.Point(50, 53)
        Me.TextConsSemHa.MaxLength = 8
        Me.TextConsSemHa.Name = "TextConsSemHa"
        Me.TextConsSemHa.Size = New System.Drawing.Size(37, 19)
        Me.TextConsSemHa.TabIndex = 56
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label23.ForeColor = System.Drawing.SystemColors.Window
        Me.Label23.Location = New System.Drawing.Point(171, 79)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 19)
        Me.Label23.Text = "Dml"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label22.ForeColor = System.Drawing.SystemColors.Window
        Me.Label22.Location = New System.Drawing.Point(93, 79)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 19)
        Me.Label22.Text = "Dm2"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label21.ForeColor = System.Drawing.SystemColors.Window
        Me.Label21.Location = New System.Drawing.Point(5, 79)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 19)
        Me.Label21.Text = "DensHa"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label20.ForeColor = System.Drawing.SystemColors.Window
        Me.Label20.Location = New System.Drawing.Point(117, 55)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 19)
        Me.Label20.Text = "Qte Tot"
        '
        'TextConsVariété
        '
        Me.TextConsVariété.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsVariété.Location = New System.Drawing.Point(50, 28)
        Me.TextConsVariété.Name = "TextConsVariété"
        Me.TextConsVariété.ReadOnly = True
        Me.TextConsVariété.Size = New System.Drawing.Size(181, 19)
        Me.TextConsVariété.TabIndex = 15
        '
        'TextConsCulture
        '
        Me.TextConsCulture.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsCulture.Location = New System.Drawing.Point(50, 3)
        Me.TextConsCulture.Name = "TextConsCulture"
        Me.TextConsCulture.ReadOnly = True
        Me.TextConsCulture.Size = New System.Drawing.Size(181, 19)
        Me.TextConsCulture.TabIndex = 14
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(5, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 17)
        Me.Label19.Text = "Variété"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(5, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 17)
        Me.Label18.Text = "Culture"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label17.ForeColor = System.Drawing.SystemColors.Window
        Me.Label17.Location = New System.Drawing.Point(5, 55)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 19)
        Me.Label17.Text = "Qte/ha"
        '
        'PanelConsTemps
        '
        Me.PanelConsTemps.BackColor = System.Drawing.Color.Navy
        Me.PanelConsTemps.Controls.Add(Me.TextConsHeuresTot)
        Me.PanelConsTemps.Controls.Add(Me.Label16)
        Me.PanelConsTemps.Controls.Add(Me.TextConsHeuresHa)
        Me.PanelConsTemps.Controls.Add(Me.Label15)
        Me.PanelConsTemps.Location = New System.Drawing.Point(6, 95)
        Me.PanelConsTemps.Name = "PanelConsTemps"
        Me.PanelConsTemps.Size = New System.Drawing.Size(233, 21)
        Me.PanelConsTemps.Visible = False
        '
        'TextConsHeuresTot
        '
        Me.TextConsHeuresTot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConsHeuresTot.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsHeuresTot.Location = New System.Drawing.Point(189, 0)
        Me.TextConsHeuresTot.MaxLength = 8
        Me.TextConsHeuresTot.Name = "TextConsHeuresTot"
        Me.TextConsHeuresTot.Size = New System.Drawing.Size(37, 19)
        Me.TextConsHeuresTot.TabIndex = 58
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label16.ForeColor = System.Drawing.SystemColors.Window
        Me.Label16.Location = New System.Drawing.Point(122, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 19)
        Me.Label16.Text = "Temps Tot"
        '
        'TextConsHeuresHa
        '
        Me.TextConsHeuresHa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextConsHeuresHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsHeuresHa.Location = New System.Drawing.Point(68, 1)
        Me.TextConsHeuresHa.MaxLength = 8
        Me.TextConsHeuresHa.Name = "TextConsHeuresHa"
        Me.TextConsHeuresHa.Size = New System.Drawing.Size(37, 19)
        Me.TextConsHeuresHa.TabIndex = 55
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label15.ForeColor = System.Drawing.SystemColors.Window
        Me.Label15.Location = New System.Drawing.Point(-1, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 19)
        Me.Label15.Text = "Temps / Ha"
        '
        'PanelConsQte
        '
        Me.PanelConsQte.BackColor = System.Drawing.Color.Navy
        Me.PanelConsQte.Controls.Add(Me.LabelConsQteHa)
        Me.PanelConsQte.Controls.Add(Me.LabelConsQteTot)
        Me.PanelConsQte.Controls.Add(Me.TextConsQteTot)
        Me.PanelConsQte.Controls.Add(Me.TextConsQteHa)
        Me.PanelConsQte.Location = New System.Drawing.Point(6, 95)
        Me.PanelConsQte.Name = "PanelConsQte"
        Me.PanelConsQte.Size = New System.Drawing.Size(233, 21)
        Me.PanelConsQte.Visible = False
        '
        'LabelConsQteHa
        '
        Me.LabelConsQteHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelConsQteHa.ForeColor = System.Drawing.Color.White
        Me.LabelConsQteHa.Location = New System.Drawing.Point(2, 0)
        Me.LabelConsQteHa.Name = "LabelConsQteHa"
        Me.LabelConsQteHa.Size = New System.Drawing.Size(41, 17)
        Me.LabelConsQteHa.Text = "Qte Ha"
        '
        'LabelConsQteTot
        '
        Me.LabelConsQteTot.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LabelConsQteTot.ForeColor = System.Drawing.Color.White
        Me.LabelConsQteTot.Location = New System.Drawing.Point(124, 1)
        Me.LabelConsQteTot.Name = "LabelConsQteTot"
        Me.LabelConsQteTot.Size = New System.Drawing.Size(41, 17)
        Me.LabelConsQteTot.Text = "Qte tot"
        '
        'TextConsQteTot
        '
        Me.TextConsQteTot.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsQteTot.Location = New System.Drawing.Point(171, 0)
        Me.TextConsQteTot.Name = "TextConsQteTot"
        Me.TextConsQteTot.ReadOnly = True
        Me.TextConsQteTot.Size = New System.Drawing.Size(55, 19)
        Me.TextConsQteTot.TabIndex = 83
        '
        'TextConsQteHa
        '
        Me.TextConsQteHa.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TextConsQteHa.Location = New System.Drawing.Point(46, 0)
        Me.TextConsQteHa.Name = "TextConsQteHa"
        Me.TextConsQteHa.ReadOnly = True
        Me.TextConsQteHa.Size = New System.Drawing.Size(55, 19)
        Me.TextConsQteHa.TabIndex = 82
        '
        'ListAssol
        '
        Me.ListAssol.Columns.Add(Me.ColumnHeader28)
        Me.ListAssol.Columns.Add(Me.ColumnHeader29)
        Me.ListAssol.Columns.Add(Me.ColumnHeader30)
        Me.ListAssol.Location = New System.Drawing.Point(0, 0)
        Me.ListAssol.Name = "ListAssol"
        Me.ListAssol.Size = New System.Drawing.Size(238, 266)
        Me.ListAssol.TabIndex = 48
        Me.ListAssol.View = System.Windows.Forms.View.Details
        Me.ListAssol.Visible = False
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Cultures"
        Me.ColumnHeader28.Width = 180
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "SAU"
        Me.ColumnHeader29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader29.Width = 50
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "SAUE"
        Me.ColumnHeader30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader30.Width = 50
        '
        'TextManuel
        '
        Me.TextManuel.Location = New System.Drawing.Point(0, 0)
        Me.TextManuel.Multiline = True
        Me.TextManuel.Name = "TextManuel"
        Me.TextManuel.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextManuel.Size = New System.Drawing.Size(240, 268)
        Me.TextManuel.TabIndex = 54
        Me.TextManuel.Text = "TextBox1"
        Me.TextManuel.Visible = False
        '
        'Accueil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextManuel)
        Me.Controls.Add(Me.ListAssol)
        Me.Controls.Add(Me.PanelCons)
        Me.Controls.Add(Me.PanelEnr)
        Me.Controls.Add(Me.ListParc)
        Me.Controls.Add(Me.TextTotSAUE)
        Me.Controls.Add(Me.TextTotSAU)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextCampagne)
        Me.Controls.Add(Me.ButtonAnPrec)
        Me.Controls.Add(Me.ButtonAnSuiv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListHisto)
        Me.Controls.Add(Me.ListCourParc)
        Me.Controls.Add(Me.PanelListe)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "Accueil"
        Me.Text = "*** GalreNia CulturesPAC"
        Me.PanelEnr.ResumeLayout(False)
        Me.PanelEnrNPK.ResumeLayout(False)
        Me.PanelEnrSem.ResumeLayout(False)
        Me.PanelListe.ResumeLayout(False)
        Me.PanelConsNPK.ResumeLayout(False)
        Me.PanelCons.ResumeLayout(False)
        Me.PanelConsSem.ResumeLayout(False)
        Me.PanelConsTemps.ResumeLayout(False)
        Me.PanelConsQte.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
