Partial Class FormMenuGENE
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureLogoComite = New System.Windows.Forms.PictureBox()
        Me.PictureMaillot = New System.Windows.Forms.PictureBox()
        Me.ButtonImpEngInternet = New System.Windows.Forms.Button()
        Me.ButtonImpCoureurs = New System.Windows.Forms.Button()
        Me.PanelGrilles = New System.Windows.Forms.Panel()
        Me.CheckBox_ROUTE_MI_F_QCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_G_QCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_F_QCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_G_QCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_QCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_QCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PU_QCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PO_QCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PL_QCM = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_F_MECA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_G_MECA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_F_MECA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_G_MECA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_MECA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_MECA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PU_MECA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PO_MECA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PL_MECA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_F_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_MI_F_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_F_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_MI_F_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_F_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_MI_F_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_F_VITESSE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_F_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_S_MI_F_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_F_VITESSE_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_F_VITESSE_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_F_CYCLO_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_F_CYCLO_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_F_JEUX = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_G_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_MI_G_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_G_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_MI_G_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_G_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_MI_G_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_G_VITESSE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_G_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_S_MI_G_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_G_VITESSE_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_G_VITESSE_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_G_CYCLO_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_G_CYCLO_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_G_JEUX = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_F_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_BE_F_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_F_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_BE_F_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_F_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_BE_F_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_F_VITESSE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_F_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_S_BE_F_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_F_VITESSE_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_F_VITESSE_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_F_CYCLO_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_F_CYCLO_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_F_JEUX = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_G_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_BE_G_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_G_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_BE_G_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_G_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_BE_G_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_G_VITESSE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_G_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_S_BE_G_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_G_VITESSE_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_G_VITESSE_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_G_CYCLO_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_G_CYCLO_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_G_JEUX = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_MI_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_MI_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_MI_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_MI_VITESSE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_S_MI_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_VITESSE_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_VITESSE_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_CYCLO_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_CYCLO_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_MI_JEUX = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_BE_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_BE_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_BE_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_BE_VITESSE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_S_BE_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_VITESSE_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_VITESSE_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_CYCLO_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_CYCLO_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_BE_JEUX = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PU_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_PU_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PU_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_PU_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PU_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_PU_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PU_VITESSE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PU_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_S_PU_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PU_VITESSE_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PU_VITESSE_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PU_CYCLO_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PU_CYCLO_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PU_JEUX = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PO_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_PO_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PO_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_PO_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PO_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_PO_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PO_VITESSE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PO_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_S_PO_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PO_VITESSE_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PO_VITESSE_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PO_CYCLO_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PO_CYCLO_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PO_JEUX = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PL_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_PL_ELIMINATION = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PL_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_PL_SCRATCH = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PL_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_S_PL_POINTS = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PISTE_PL_VITESSE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PL_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_S_PL_ROUTE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PL_VITESSE_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PL_VITESSE_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PL_CYCLO_P = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PL_CYCLO_T = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ROUTE_PL_JEUX = New System.Windows.Forms.CheckBox()
        Me.RadioButtonPiste = New System.Windows.Forms.RadioButton()
        Me.RadioButtonRoute = New System.Windows.Forms.RadioButton()
        Me.ButtonValEpreuves = New System.Windows.Forms.Button()
        Me.ButtonAddDelCoureurs = New System.Windows.Forms.Button()
        Me.ButtonClassClub = New System.Windows.Forms.Button()
        Me.ButtonLockLogiciel = New System.Windows.Forms.Button()
        Me.PictureFleche2 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuSecours = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemImportV1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemImportV2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuPrinter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_LstClub = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement_PL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement_PO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement_PU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement_BE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement_BE_G = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement_BE_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement_MI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement_MI_G = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Emargement_MI_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Course = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL_JEUX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL_QCM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL_MECA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL_CYCLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL_VITESSE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL_ROUTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL_POINTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL_SCRATCH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PL_ELIMINATION = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO_JEUX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO_QCM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO_MECA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO_CYCLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO_VITESSE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO_ROUTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO_POINTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO_SCRATCH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PO_ELIMINATION = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU_JEUX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU_QCM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU_MECA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU_CYCLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU_VITESSE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU_ROUTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU_POINTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU_SCRATCH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_PU_ELIMINATION = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_JEUX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_QCM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_MECA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_CYCLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_VITESSE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_ROUTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_POINTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_SCRATCH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_ELIMINATION = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G_JEUX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G_QCM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G_MECA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G_CYCLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G_VITESSE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G_ROUTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G_POINTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G_SCRATCH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_G_ELIMINATION = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F_JEUX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F_QCM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F_MECA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F_CYCLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F_VITESSE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F_ROUTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F_POINTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F_SCRATCH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_BE_F_ELIMINATION = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_JEUX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_QCM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_MECA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_CYCLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_VITESSE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_ROUTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_POINTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_SCRATCH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_ELIMINATION = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G_JEUX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G_QCM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G_MECA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G_CYCLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G_VITESSE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G_ROUTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G_POINTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G_SCRATCH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_G_ELIMINATION = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F_JEUX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F_QCM = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F_MECA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F_CYCLO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F_VITESSE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F_ROUTE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F_POINTS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F_SCRATCH = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Course_MI_F_ELIMINATION = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd_PL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd_PO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd_PU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd_BE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd_BE_G = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd_BE_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd_MI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd_MI_G = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ClassInd_MI_F = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_ClassClub = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DetailClub = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_EtatResultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FicheSecurite = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadioButtonEquipeOUI = New System.Windows.Forms.RadioButton()
        Me.RadioButtonEquipeNON = New System.Windows.Forms.RadioButton()
        Me.GroupBoxEquipe = New System.Windows.Forms.GroupBox()
        Me.PictureFleche5 = New System.Windows.Forms.PictureBox()
        Me.ButtonArbitrage = New System.Windows.Forms.Button()
        Me.PictureFleche1 = New System.Windows.Forms.PictureBox()
        Me.PictureFleche3 = New System.Windows.Forms.PictureBox()
        Me.PictureFleche4 = New System.Windows.Forms.PictureBox()
        Me.ButtonEXCELPDF = New System.Windows.Forms.Button()
        Me.PanelEntete = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxLieuEpreuve = New System.Windows.Forms.TextBox()
        Me.LabelDateEpreuve = New System.Windows.Forms.Label()
        Me.TextBoxDateEpreuve = New System.Windows.Forms.TextBox()
        Me.LabelNameEpreuve = New System.Windows.Forms.Label()
        Me.TextBoxNameEpreuve = New System.Windows.Forms.TextBox()
        Me.ButtonEtatResultat = New System.Windows.Forms.Button()
        Me.ButtonFicheSecurite = New System.Windows.Forms.Button()
        CType(Me.PictureLogoComite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureMaillot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelGrilles.SuspendLayout()
        CType(Me.PictureFleche2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBoxEquipe.SuspendLayout()
        CType(Me.PictureFleche5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureFleche1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureFleche3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureFleche4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEntete.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureLogoComite
        '
        Me.PictureLogoComite.ErrorImage = Nothing
        Me.PictureLogoComite.Location = New System.Drawing.Point(0, 25)
        Me.PictureLogoComite.Name = "PictureLogoComite"
        Me.PictureLogoComite.Size = New System.Drawing.Size(123, 79)
        Me.PictureLogoComite.TabIndex = 1
        Me.PictureLogoComite.TabStop = False
        '
        'PictureMaillot
        '
        Me.PictureMaillot.ErrorImage = Nothing
        Me.PictureMaillot.Location = New System.Drawing.Point(12, 217)
        Me.PictureMaillot.Name = "PictureMaillot"
        Me.PictureMaillot.Size = New System.Drawing.Size(123, 132)
        Me.PictureMaillot.TabIndex = 0
        Me.PictureMaillot.TabStop = False
        '
        'ButtonImpEngInternet
        '
        Me.ButtonImpEngInternet.Location = New System.Drawing.Point(420, 335)
        Me.ButtonImpEngInternet.Name = "ButtonImpEngInternet"
        Me.ButtonImpEngInternet.Size = New System.Drawing.Size(180, 45)
        Me.ButtonImpEngInternet.TabIndex = 2
        Me.ButtonImpEngInternet.Text = "Import Engagement Internet"
        Me.ButtonImpEngInternet.UseVisualStyleBackColor = True
        '
        'ButtonImpCoureurs
        '
        Me.ButtonImpCoureurs.Location = New System.Drawing.Point(420, 412)
        Me.ButtonImpCoureurs.Name = "ButtonImpCoureurs"
        Me.ButtonImpCoureurs.Size = New System.Drawing.Size(180, 45)
        Me.ButtonImpCoureurs.TabIndex = 3
        Me.ButtonImpCoureurs.Text = "Import des Coureurs"
        Me.ButtonImpCoureurs.UseVisualStyleBackColor = True
        '
        'PanelGrilles
        '
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_F_QCM)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_G_QCM)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_F_QCM)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_G_QCM)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_QCM)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_QCM)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PU_QCM)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PO_QCM)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PL_QCM)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_F_MECA)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_G_MECA)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_F_MECA)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_G_MECA)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_MECA)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_MECA)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PU_MECA)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PO_MECA)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PL_MECA)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_F_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_MI_F_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_F_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_MI_F_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_F_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_MI_F_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_F_VITESSE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_F_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_S_MI_F_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_F_VITESSE_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_F_VITESSE_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_F_CYCLO_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_F_CYCLO_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_F_JEUX)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_G_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_MI_G_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_G_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_MI_G_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_G_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_MI_G_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_G_VITESSE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_G_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_S_MI_G_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_G_VITESSE_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_G_VITESSE_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_G_CYCLO_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_G_CYCLO_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_G_JEUX)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_F_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_BE_F_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_F_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_BE_F_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_F_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_BE_F_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_F_VITESSE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_F_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_S_BE_F_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_F_VITESSE_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_F_VITESSE_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_F_CYCLO_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_F_CYCLO_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_F_JEUX)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_G_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_BE_G_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_G_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_BE_G_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_G_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_BE_G_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_G_VITESSE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_G_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_S_BE_G_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_G_VITESSE_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_G_VITESSE_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_G_CYCLO_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_G_CYCLO_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_G_JEUX)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_MI_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_MI_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_MI_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_MI_VITESSE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_S_MI_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_VITESSE_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_VITESSE_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_CYCLO_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_CYCLO_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_MI_JEUX)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_BE_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_BE_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_BE_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_BE_VITESSE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_S_BE_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_VITESSE_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_VITESSE_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_CYCLO_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_CYCLO_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_BE_JEUX)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PU_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_PU_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PU_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_PU_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PU_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_PU_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PU_VITESSE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PU_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_S_PU_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PU_VITESSE_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PU_VITESSE_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PU_CYCLO_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PU_CYCLO_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PU_JEUX)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PO_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_PO_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PO_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_PO_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PO_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_PO_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PO_VITESSE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PO_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_S_PO_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PO_VITESSE_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PO_VITESSE_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PO_CYCLO_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PO_CYCLO_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PO_JEUX)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PL_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_PL_ELIMINATION)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PL_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_PL_SCRATCH)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PL_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_S_PL_POINTS)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_PISTE_PL_VITESSE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PL_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_S_PL_ROUTE)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PL_VITESSE_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PL_VITESSE_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PL_CYCLO_P)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PL_CYCLO_T)
        Me.PanelGrilles.Controls.Add(Me.CheckBox_ROUTE_PL_JEUX)
        Me.PanelGrilles.Controls.Add(Me.RadioButtonPiste)
        Me.PanelGrilles.Controls.Add(Me.RadioButtonRoute)
        Me.PanelGrilles.Location = New System.Drawing.Point(245, 115)
        Me.PanelGrilles.Name = "PanelGrilles"
        Me.PanelGrilles.Size = New System.Drawing.Size(627, 203)
        Me.PanelGrilles.TabIndex = 4
        '
        'CheckBox_ROUTE_MI_F_QCM
        '
        Me.CheckBox_ROUTE_MI_F_QCM.AutoSize = True
        Me.CheckBox_ROUTE_MI_F_QCM.Location = New System.Drawing.Point(28, 182)
        Me.CheckBox_ROUTE_MI_F_QCM.Name = "CheckBox_ROUTE_MI_F_QCM"
        Me.CheckBox_ROUTE_MI_F_QCM.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_F_QCM.TabIndex = 145
        Me.CheckBox_ROUTE_MI_F_QCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_G_QCM
        '
        Me.CheckBox_ROUTE_MI_G_QCM.AutoSize = True
        Me.CheckBox_ROUTE_MI_G_QCM.Location = New System.Drawing.Point(28, 162)
        Me.CheckBox_ROUTE_MI_G_QCM.Name = "CheckBox_ROUTE_MI_G_QCM"
        Me.CheckBox_ROUTE_MI_G_QCM.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_G_QCM.TabIndex = 144
        Me.CheckBox_ROUTE_MI_G_QCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_F_QCM
        '
        Me.CheckBox_ROUTE_BE_F_QCM.AutoSize = True
        Me.CheckBox_ROUTE_BE_F_QCM.Location = New System.Drawing.Point(28, 142)
        Me.CheckBox_ROUTE_BE_F_QCM.Name = "CheckBox_ROUTE_BE_F_QCM"
        Me.CheckBox_ROUTE_BE_F_QCM.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_F_QCM.TabIndex = 143
        Me.CheckBox_ROUTE_BE_F_QCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_G_QCM
        '
        Me.CheckBox_ROUTE_BE_G_QCM.AutoSize = True
        Me.CheckBox_ROUTE_BE_G_QCM.Location = New System.Drawing.Point(28, 122)
        Me.CheckBox_ROUTE_BE_G_QCM.Name = "CheckBox_ROUTE_BE_G_QCM"
        Me.CheckBox_ROUTE_BE_G_QCM.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_G_QCM.TabIndex = 142
        Me.CheckBox_ROUTE_BE_G_QCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_QCM
        '
        Me.CheckBox_ROUTE_MI_QCM.AutoSize = True
        Me.CheckBox_ROUTE_MI_QCM.Location = New System.Drawing.Point(28, 102)
        Me.CheckBox_ROUTE_MI_QCM.Name = "CheckBox_ROUTE_MI_QCM"
        Me.CheckBox_ROUTE_MI_QCM.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_QCM.TabIndex = 141
        Me.CheckBox_ROUTE_MI_QCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_QCM
        '
        Me.CheckBox_ROUTE_BE_QCM.AutoSize = True
        Me.CheckBox_ROUTE_BE_QCM.Location = New System.Drawing.Point(28, 82)
        Me.CheckBox_ROUTE_BE_QCM.Name = "CheckBox_ROUTE_BE_QCM"
        Me.CheckBox_ROUTE_BE_QCM.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_QCM.TabIndex = 140
        Me.CheckBox_ROUTE_BE_QCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PU_QCM
        '
        Me.CheckBox_ROUTE_PU_QCM.AutoSize = True
        Me.CheckBox_ROUTE_PU_QCM.Location = New System.Drawing.Point(28, 62)
        Me.CheckBox_ROUTE_PU_QCM.Name = "CheckBox_ROUTE_PU_QCM"
        Me.CheckBox_ROUTE_PU_QCM.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PU_QCM.TabIndex = 139
        Me.CheckBox_ROUTE_PU_QCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PO_QCM
        '
        Me.CheckBox_ROUTE_PO_QCM.AutoSize = True
        Me.CheckBox_ROUTE_PO_QCM.Location = New System.Drawing.Point(28, 42)
        Me.CheckBox_ROUTE_PO_QCM.Name = "CheckBox_ROUTE_PO_QCM"
        Me.CheckBox_ROUTE_PO_QCM.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PO_QCM.TabIndex = 138
        Me.CheckBox_ROUTE_PO_QCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PL_QCM
        '
        Me.CheckBox_ROUTE_PL_QCM.AutoSize = True
        Me.CheckBox_ROUTE_PL_QCM.Location = New System.Drawing.Point(28, 22)
        Me.CheckBox_ROUTE_PL_QCM.Name = "CheckBox_ROUTE_PL_QCM"
        Me.CheckBox_ROUTE_PL_QCM.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PL_QCM.TabIndex = 137
        Me.CheckBox_ROUTE_PL_QCM.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_F_MECA
        '
        Me.CheckBox_ROUTE_MI_F_MECA.AutoSize = True
        Me.CheckBox_ROUTE_MI_F_MECA.Location = New System.Drawing.Point(55, 182)
        Me.CheckBox_ROUTE_MI_F_MECA.Name = "CheckBox_ROUTE_MI_F_MECA"
        Me.CheckBox_ROUTE_MI_F_MECA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_F_MECA.TabIndex = 136
        Me.CheckBox_ROUTE_MI_F_MECA.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_G_MECA
        '
        Me.CheckBox_ROUTE_MI_G_MECA.AutoSize = True
        Me.CheckBox_ROUTE_MI_G_MECA.Location = New System.Drawing.Point(55, 162)
        Me.CheckBox_ROUTE_MI_G_MECA.Name = "CheckBox_ROUTE_MI_G_MECA"
        Me.CheckBox_ROUTE_MI_G_MECA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_G_MECA.TabIndex = 135
        Me.CheckBox_ROUTE_MI_G_MECA.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_F_MECA
        '
        Me.CheckBox_ROUTE_BE_F_MECA.AutoSize = True
        Me.CheckBox_ROUTE_BE_F_MECA.Location = New System.Drawing.Point(55, 142)
        Me.CheckBox_ROUTE_BE_F_MECA.Name = "CheckBox_ROUTE_BE_F_MECA"
        Me.CheckBox_ROUTE_BE_F_MECA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_F_MECA.TabIndex = 134
        Me.CheckBox_ROUTE_BE_F_MECA.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_G_MECA
        '
        Me.CheckBox_ROUTE_BE_G_MECA.AutoSize = True
        Me.CheckBox_ROUTE_BE_G_MECA.Location = New System.Drawing.Point(55, 122)
        Me.CheckBox_ROUTE_BE_G_MECA.Name = "CheckBox_ROUTE_BE_G_MECA"
        Me.CheckBox_ROUTE_BE_G_MECA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_G_MECA.TabIndex = 133
        Me.CheckBox_ROUTE_BE_G_MECA.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_MECA
        '
        Me.CheckBox_ROUTE_MI_MECA.AutoSize = True
        Me.CheckBox_ROUTE_MI_MECA.Location = New System.Drawing.Point(55, 102)
        Me.CheckBox_ROUTE_MI_MECA.Name = "CheckBox_ROUTE_MI_MECA"
        Me.CheckBox_ROUTE_MI_MECA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_MECA.TabIndex = 132
        Me.CheckBox_ROUTE_MI_MECA.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_MECA
        '
        Me.CheckBox_ROUTE_BE_MECA.AutoSize = True
        Me.CheckBox_ROUTE_BE_MECA.Location = New System.Drawing.Point(55, 82)
        Me.CheckBox_ROUTE_BE_MECA.Name = "CheckBox_ROUTE_BE_MECA"
        Me.CheckBox_ROUTE_BE_MECA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_MECA.TabIndex = 131
        Me.CheckBox_ROUTE_BE_MECA.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PU_MECA
        '
        Me.CheckBox_ROUTE_PU_MECA.AutoSize = True
        Me.CheckBox_ROUTE_PU_MECA.Location = New System.Drawing.Point(55, 62)
        Me.CheckBox_ROUTE_PU_MECA.Name = "CheckBox_ROUTE_PU_MECA"
        Me.CheckBox_ROUTE_PU_MECA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PU_MECA.TabIndex = 130
        Me.CheckBox_ROUTE_PU_MECA.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PO_MECA
        '
        Me.CheckBox_ROUTE_PO_MECA.AutoSize = True
        Me.CheckBox_ROUTE_PO_MECA.Location = New System.Drawing.Point(55, 42)
        Me.CheckBox_ROUTE_PO_MECA.Name = "CheckBox_ROUTE_PO_MECA"
        Me.CheckBox_ROUTE_PO_MECA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PO_MECA.TabIndex = 129
        Me.CheckBox_ROUTE_PO_MECA.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PL_MECA
        '
        Me.CheckBox_ROUTE_PL_MECA.AutoSize = True
        Me.CheckBox_ROUTE_PL_MECA.Location = New System.Drawing.Point(55, 22)
        Me.CheckBox_ROUTE_PL_MECA.Name = "CheckBox_ROUTE_PL_MECA"
        Me.CheckBox_ROUTE_PL_MECA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PL_MECA.TabIndex = 128
        Me.CheckBox_ROUTE_PL_MECA.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_F_ELIMINATION
        '
        Me.CheckBox_PISTE_MI_F_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_MI_F_ELIMINATION.Location = New System.Drawing.Point(472, 182)
        Me.CheckBox_PISTE_MI_F_ELIMINATION.Name = "CheckBox_PISTE_MI_F_ELIMINATION"
        Me.CheckBox_PISTE_MI_F_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_F_ELIMINATION.TabIndex = 127
        Me.CheckBox_PISTE_MI_F_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_MI_F_ELIMINATION
        '
        Me.CheckBox_PISTE_S_MI_F_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_S_MI_F_ELIMINATION.Location = New System.Drawing.Point(457, 182)
        Me.CheckBox_PISTE_S_MI_F_ELIMINATION.Name = "CheckBox_PISTE_S_MI_F_ELIMINATION"
        Me.CheckBox_PISTE_S_MI_F_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_MI_F_ELIMINATION.TabIndex = 126
        Me.CheckBox_PISTE_S_MI_F_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_F_SCRATCH
        '
        Me.CheckBox_PISTE_MI_F_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_MI_F_SCRATCH.Location = New System.Drawing.Point(430, 182)
        Me.CheckBox_PISTE_MI_F_SCRATCH.Name = "CheckBox_PISTE_MI_F_SCRATCH"
        Me.CheckBox_PISTE_MI_F_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_F_SCRATCH.TabIndex = 125
        Me.CheckBox_PISTE_MI_F_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_MI_F_SCRATCH
        '
        Me.CheckBox_PISTE_S_MI_F_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_S_MI_F_SCRATCH.Location = New System.Drawing.Point(415, 182)
        Me.CheckBox_PISTE_S_MI_F_SCRATCH.Name = "CheckBox_PISTE_S_MI_F_SCRATCH"
        Me.CheckBox_PISTE_S_MI_F_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_MI_F_SCRATCH.TabIndex = 124
        Me.CheckBox_PISTE_S_MI_F_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_F_POINTS
        '
        Me.CheckBox_PISTE_MI_F_POINTS.AutoSize = True
        Me.CheckBox_PISTE_MI_F_POINTS.Location = New System.Drawing.Point(388, 182)
        Me.CheckBox_PISTE_MI_F_POINTS.Name = "CheckBox_PISTE_MI_F_POINTS"
        Me.CheckBox_PISTE_MI_F_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_F_POINTS.TabIndex = 123
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
End Class
