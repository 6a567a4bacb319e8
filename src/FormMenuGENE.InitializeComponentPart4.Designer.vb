Partial Class FormMenuGENE
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'ToolStripMenuItem_Course_BE_F_CYCLO
        '
        Me.ToolStripMenuItem_Course_BE_F_CYCLO.Enabled = False
        Me.ToolStripMenuItem_Course_BE_F_CYCLO.Name = "ToolStripMenuItem_Course_BE_F_CYCLO"
        Me.ToolStripMenuItem_Course_BE_F_CYCLO.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_F_CYCLO.Text = "CYCLO-CROSS"
        Me.ToolStripMenuItem_Course_BE_F_CYCLO.Visible = False
        '
        'ToolStripMenuItem_Course_BE_F_VITESSE
        '
        Me.ToolStripMenuItem_Course_BE_F_VITESSE.Enabled = False
        Me.ToolStripMenuItem_Course_BE_F_VITESSE.Name = "ToolStripMenuItem_Course_BE_F_VITESSE"
        Me.ToolStripMenuItem_Course_BE_F_VITESSE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_F_VITESSE.Text = "VITESSE"
        Me.ToolStripMenuItem_Course_BE_F_VITESSE.Visible = False
        '
        'ToolStripMenuItem_Course_BE_F_ROUTE
        '
        Me.ToolStripMenuItem_Course_BE_F_ROUTE.Enabled = False
        Me.ToolStripMenuItem_Course_BE_F_ROUTE.Name = "ToolStripMenuItem_Course_BE_F_ROUTE"
        Me.ToolStripMenuItem_Course_BE_F_ROUTE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_F_ROUTE.Text = "ROUTE"
        Me.ToolStripMenuItem_Course_BE_F_ROUTE.Visible = False
        '
        'ToolStripMenuItem_Course_BE_F_POINTS
        '
        Me.ToolStripMenuItem_Course_BE_F_POINTS.Enabled = False
        Me.ToolStripMenuItem_Course_BE_F_POINTS.Name = "ToolStripMenuItem_Course_BE_F_POINTS"
        Me.ToolStripMenuItem_Course_BE_F_POINTS.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_F_POINTS.Text = "COURSE AUX POINTS"
        Me.ToolStripMenuItem_Course_BE_F_POINTS.Visible = False
        '
        'ToolStripMenuItem_Course_BE_F_SCRATCH
        '
        Me.ToolStripMenuItem_Course_BE_F_SCRATCH.Enabled = False
        Me.ToolStripMenuItem_Course_BE_F_SCRATCH.Name = "ToolStripMenuItem_Course_BE_F_SCRATCH"
        Me.ToolStripMenuItem_Course_BE_F_SCRATCH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_F_SCRATCH.Text = "SCRATCH"
        Me.ToolStripMenuItem_Course_BE_F_SCRATCH.Visible = False
        '
        'ToolStripMenuItem_Course_BE_F_ELIMINATION
        '
        Me.ToolStripMenuItem_Course_BE_F_ELIMINATION.Enabled = False
        Me.ToolStripMenuItem_Course_BE_F_ELIMINATION.Name = "ToolStripMenuItem_Course_BE_F_ELIMINATION"
        Me.ToolStripMenuItem_Course_BE_F_ELIMINATION.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_BE_F_ELIMINATION.Text = "ELIMINATION"
        Me.ToolStripMenuItem_Course_BE_F_ELIMINATION.Visible = False
        '
        'ToolStripMenuItem_Course_MI
        '
        Me.ToolStripMenuItem_Course_MI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_MI_JEUX, Me.ToolStripMenuItem_Course_MI_QCM, Me.ToolStripMenuItem_Course_MI_MECA, Me.ToolStripMenuItem_Course_MI_CYCLO, Me.ToolStripMenuItem_Course_MI_VITESSE, Me.ToolStripMenuItem_Course_MI_ROUTE, Me.ToolStripMenuItem_Course_MI_POINTS, Me.ToolStripMenuItem_Course_MI_SCRATCH, Me.ToolStripMenuItem_Course_MI_ELIMINATION})
        Me.ToolStripMenuItem_Course_MI.Name = "ToolStripMenuItem_Course_MI"
        Me.ToolStripMenuItem_Course_MI.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Course_MI.Text = "MINIMES"
        Me.ToolStripMenuItem_Course_MI.Visible = False
        '
        'ToolStripMenuItem_Course_MI_JEUX
        '
        Me.ToolStripMenuItem_Course_MI_JEUX.Enabled = False
        Me.ToolStripMenuItem_Course_MI_JEUX.Name = "ToolStripMenuItem_Course_MI_JEUX"
        Me.ToolStripMenuItem_Course_MI_JEUX.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_JEUX.Text = "JEUX"
        Me.ToolStripMenuItem_Course_MI_JEUX.Visible = False
        '
        'ToolStripMenuItem_Course_MI_QCM
        '
        Me.ToolStripMenuItem_Course_MI_QCM.Enabled = False
        Me.ToolStripMenuItem_Course_MI_QCM.Name = "ToolStripMenuItem_Course_MI_QCM"
        Me.ToolStripMenuItem_Course_MI_QCM.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_QCM.Text = "QCM"
        Me.ToolStripMenuItem_Course_MI_QCM.Visible = False
        '
        'ToolStripMenuItem_Course_MI_MECA
        '
        Me.ToolStripMenuItem_Course_MI_MECA.Enabled = False
        Me.ToolStripMenuItem_Course_MI_MECA.Name = "ToolStripMenuItem_Course_MI_MECA"
        Me.ToolStripMenuItem_Course_MI_MECA.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_MECA.Text = "MECANIQUE"
        Me.ToolStripMenuItem_Course_MI_MECA.Visible = False
        '
        'ToolStripMenuItem_Course_MI_CYCLO
        '
        Me.ToolStripMenuItem_Course_MI_CYCLO.Enabled = False
        Me.ToolStripMenuItem_Course_MI_CYCLO.Name = "ToolStripMenuItem_Course_MI_CYCLO"
        Me.ToolStripMenuItem_Course_MI_CYCLO.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_CYCLO.Text = "CYCLO-CROSS"
        Me.ToolStripMenuItem_Course_MI_CYCLO.Visible = False
        '
        'ToolStripMenuItem_Course_MI_VITESSE
        '
        Me.ToolStripMenuItem_Course_MI_VITESSE.Enabled = False
        Me.ToolStripMenuItem_Course_MI_VITESSE.Name = "ToolStripMenuItem_Course_MI_VITESSE"
        Me.ToolStripMenuItem_Course_MI_VITESSE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_VITESSE.Text = "VITESSE"
        Me.ToolStripMenuItem_Course_MI_VITESSE.Visible = False
        '
        'ToolStripMenuItem_Course_MI_ROUTE
        '
        Me.ToolStripMenuItem_Course_MI_ROUTE.Enabled = False
        Me.ToolStripMenuItem_Course_MI_ROUTE.Name = "ToolStripMenuItem_Course_MI_ROUTE"
        Me.ToolStripMenuItem_Course_MI_ROUTE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_ROUTE.Text = "ROUTE"
        Me.ToolStripMenuItem_Course_MI_ROUTE.Visible = False
        '
        'ToolStripMenuItem_Course_MI_POINTS
        '
        Me.ToolStripMenuItem_Course_MI_POINTS.Enabled = False
        Me.ToolStripMenuItem_Course_MI_POINTS.Name = "ToolStripMenuItem_Course_MI_POINTS"
        Me.ToolStripMenuItem_Course_MI_POINTS.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_POINTS.Text = "COURSE AUX POINTS"
        Me.ToolStripMenuItem_Course_MI_POINTS.Visible = False
        '
        'ToolStripMenuItem_Course_MI_SCRATCH
        '
        Me.ToolStripMenuItem_Course_MI_SCRATCH.Enabled = False
        Me.ToolStripMenuItem_Course_MI_SCRATCH.Name = "ToolStripMenuItem_Course_MI_SCRATCH"
        Me.ToolStripMenuItem_Course_MI_SCRATCH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_SCRATCH.Text = "SCRATCH"
        Me.ToolStripMenuItem_Course_MI_SCRATCH.Visible = False
        '
        'ToolStripMenuItem_Course_MI_ELIMINATION
        '
        Me.ToolStripMenuItem_Course_MI_ELIMINATION.Enabled = False
        Me.ToolStripMenuItem_Course_MI_ELIMINATION.Name = "ToolStripMenuItem_Course_MI_ELIMINATION"
        Me.ToolStripMenuItem_Course_MI_ELIMINATION.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_ELIMINATION.Text = "ELIMINATION"
        Me.ToolStripMenuItem_Course_MI_ELIMINATION.Visible = False
        '
        'ToolStripMenuItem_Course_MI_G
        '
        Me.ToolStripMenuItem_Course_MI_G.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_MI_G_JEUX, Me.ToolStripMenuItem_Course_MI_G_QCM, Me.ToolStripMenuItem_Course_MI_G_MECA, Me.ToolStripMenuItem_Course_MI_G_CYCLO, Me.ToolStripMenuItem_Course_MI_G_VITESSE, Me.ToolStripMenuItem_Course_MI_G_ROUTE, Me.ToolStripMenuItem_Course_MI_G_POINTS, Me.ToolStripMenuItem_Course_MI_G_SCRATCH, Me.ToolStripMenuItem_Course_MI_G_ELIMINATION})
        Me.ToolStripMenuItem_Course_MI_G.Name = "ToolStripMenuItem_Course_MI_G"
        Me.ToolStripMenuItem_Course_MI_G.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Course_MI_G.Text = "MINIMES GARCONS"
        Me.ToolStripMenuItem_Course_MI_G.Visible = False
        '
        'ToolStripMenuItem_Course_MI_G_JEUX
        '
        Me.ToolStripMenuItem_Course_MI_G_JEUX.Enabled = False
        Me.ToolStripMenuItem_Course_MI_G_JEUX.Name = "ToolStripMenuItem_Course_MI_G_JEUX"
        Me.ToolStripMenuItem_Course_MI_G_JEUX.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_G_JEUX.Text = "JEUX"
        '
        'ToolStripMenuItem_Course_MI_G_QCM
        '
        Me.ToolStripMenuItem_Course_MI_G_QCM.Enabled = False
        Me.ToolStripMenuItem_Course_MI_G_QCM.Name = "ToolStripMenuItem_Course_MI_G_QCM"
        Me.ToolStripMenuItem_Course_MI_G_QCM.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_G_QCM.Text = "QCM"
        Me.ToolStripMenuItem_Course_MI_G_QCM.Visible = False
        '
        'ToolStripMenuItem_Course_MI_G_MECA
        '
        Me.ToolStripMenuItem_Course_MI_G_MECA.Enabled = False
        Me.ToolStripMenuItem_Course_MI_G_MECA.Name = "ToolStripMenuItem_Course_MI_G_MECA"
        Me.ToolStripMenuItem_Course_MI_G_MECA.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_G_MECA.Text = "MECANIQUE"
        Me.ToolStripMenuItem_Course_MI_G_MECA.Visible = False
        '
        'ToolStripMenuItem_Course_MI_G_CYCLO
        '
        Me.ToolStripMenuItem_Course_MI_G_CYCLO.Enabled = False
        Me.ToolStripMenuItem_Course_MI_G_CYCLO.Name = "ToolStripMenuItem_Course_MI_G_CYCLO"
        Me.ToolStripMenuItem_Course_MI_G_CYCLO.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_G_CYCLO.Text = "CYCLO-CROSS"
        '
        'ToolStripMenuItem_Course_MI_G_VITESSE
        '
        Me.ToolStripMenuItem_Course_MI_G_VITESSE.Enabled = False
        Me.ToolStripMenuItem_Course_MI_G_VITESSE.Name = "ToolStripMenuItem_Course_MI_G_VITESSE"
        Me.ToolStripMenuItem_Course_MI_G_VITESSE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_G_VITESSE.Text = "VITESSE"
        '
        'ToolStripMenuItem_Course_MI_G_ROUTE
        '
        Me.ToolStripMenuItem_Course_MI_G_ROUTE.Enabled = False
        Me.ToolStripMenuItem_Course_MI_G_ROUTE.Name = "ToolStripMenuItem_Course_MI_G_ROUTE"
        Me.ToolStripMenuItem_Course_MI_G_ROUTE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_G_ROUTE.Text = "ROUTE"
        '
        'ToolStripMenuItem_Course_MI_G_POINTS
        '
        Me.ToolStripMenuItem_Course_MI_G_POINTS.Enabled = False
        Me.ToolStripMenuItem_Course_MI_G_POINTS.Name = "ToolStripMenuItem_Course_MI_G_POINTS"
        Me.ToolStripMenuItem_Course_MI_G_POINTS.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_G_POINTS.Text = "COURSE AUX POINTS"
        '
        'ToolStripMenuItem_Course_MI_G_SCRATCH
        '
        Me.ToolStripMenuItem_Course_MI_G_SCRATCH.Enabled = False
        Me.ToolStripMenuItem_Course_MI_G_SCRATCH.Name = "ToolStripMenuItem_Course_MI_G_SCRATCH"
        Me.ToolStripMenuItem_Course_MI_G_SCRATCH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_G_SCRATCH.Text = "SCRATCH"
        '
        'ToolStripMenuItem_Course_MI_G_ELIMINATION
        '
        Me.ToolStripMenuItem_Course_MI_G_ELIMINATION.Enabled = False
        Me.ToolStripMenuItem_Course_MI_G_ELIMINATION.Name = "ToolStripMenuItem_Course_MI_G_ELIMINATION"
        Me.ToolStripMenuItem_Course_MI_G_ELIMINATION.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_G_ELIMINATION.Text = "ELIMINATION"
        '
        'ToolStripMenuItem_Course_MI_F
        '
        Me.ToolStripMenuItem_Course_MI_F.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Course_MI_F_JEUX, Me.ToolStripMenuItem_Course_MI_F_QCM, Me.ToolStripMenuItem_Course_MI_F_MECA, Me.ToolStripMenuItem_Course_MI_F_CYCLO, Me.ToolStripMenuItem_Course_MI_F_VITESSE, Me.ToolStripMenuItem_Course_MI_F_ROUTE, Me.ToolStripMenuItem_Course_MI_F_POINTS, Me.ToolStripMenuItem_Course_MI_F_SCRATCH, Me.ToolStripMenuItem_Course_MI_F_ELIMINATION})
        Me.ToolStripMenuItem_Course_MI_F.Name = "ToolStripMenuItem_Course_MI_F"
        Me.ToolStripMenuItem_Course_MI_F.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_Course_MI_F.Text = "MINIMES FILLES"
        Me.ToolStripMenuItem_Course_MI_F.Visible = False
        '
        'ToolStripMenuItem_Course_MI_F_JEUX
        '
        Me.ToolStripMenuItem_Course_MI_F_JEUX.Enabled = False
        Me.ToolStripMenuItem_Course_MI_F_JEUX.Name = "ToolStripMenuItem_Course_MI_F_JEUX"
        Me.ToolStripMenuItem_Course_MI_F_JEUX.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_F_JEUX.Text = "JEUX"
        Me.ToolStripMenuItem_Course_MI_F_JEUX.Visible = False
        '
        'ToolStripMenuItem_Course_MI_F_QCM
        '
        Me.ToolStripMenuItem_Course_MI_F_QCM.Enabled = False
        Me.ToolStripMenuItem_Course_MI_F_QCM.Name = "ToolStripMenuItem_Course_MI_F_QCM"
        Me.ToolStripMenuItem_Course_MI_F_QCM.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_F_QCM.Text = "QCM"
        Me.ToolStripMenuItem_Course_MI_F_QCM.Visible = False
        '
        'ToolStripMenuItem_Course_MI_F_MECA
        '
        Me.ToolStripMenuItem_Course_MI_F_MECA.Enabled = False
        Me.ToolStripMenuItem_Course_MI_F_MECA.Name = "ToolStripMenuItem_Course_MI_F_MECA"
        Me.ToolStripMenuItem_Course_MI_F_MECA.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_F_MECA.Text = "MECANIQUE"
        Me.ToolStripMenuItem_Course_MI_F_MECA.Visible = False
        '
        'ToolStripMenuItem_Course_MI_F_CYCLO
        '
        Me.ToolStripMenuItem_Course_MI_F_CYCLO.Enabled = False
        Me.ToolStripMenuItem_Course_MI_F_CYCLO.Name = "ToolStripMenuItem_Course_MI_F_CYCLO"
        Me.ToolStripMenuItem_Course_MI_F_CYCLO.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_F_CYCLO.Text = "CYCLO-CROSS"
        Me.ToolStripMenuItem_Course_MI_F_CYCLO.Visible = False
        '
        'ToolStripMenuItem_Course_MI_F_VITESSE
        '
        Me.ToolStripMenuItem_Course_MI_F_VITESSE.Enabled = False
        Me.ToolStripMenuItem_Course_MI_F_VITESSE.Name = "ToolStripMenuItem_Course_MI_F_VITESSE"
        Me.ToolStripMenuItem_Course_MI_F_VITESSE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_F_VITESSE.Text = "VITESSE"
        Me.ToolStripMenuItem_Course_MI_F_VITESSE.Visible = False
        '
        'ToolStripMenuItem_Course_MI_F_ROUTE
        '
        Me.ToolStripMenuItem_Course_MI_F_ROUTE.Enabled = False
        Me.ToolStripMenuItem_Course_MI_F_ROUTE.Name = "ToolStripMenuItem_Course_MI_F_ROUTE"
        Me.ToolStripMenuItem_Course_MI_F_ROUTE.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_F_ROUTE.Text = "ROUTE"
        Me.ToolStripMenuItem_Course_MI_F_ROUTE.Visible = False
        '
        'ToolStripMenuItem_Course_MI_F_POINTS
        '
        Me.ToolStripMenuItem_Course_MI_F_POINTS.Enabled = False
        Me.ToolStripMenuItem_Course_MI_F_POINTS.Name = "ToolStripMenuItem_Course_MI_F_POINTS"
        Me.ToolStripMenuItem_Course_MI_F_POINTS.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_F_POINTS.Text = "COURSE AUX POINTS"
        Me.ToolStripMenuItem_Course_MI_F_POINTS.Visible = False
        '
        'ToolStripMenuItem_Course_MI_F_SCRATCH
        '
        Me.ToolStripMenuItem_Course_MI_F_SCRATCH.Enabled = False
        Me.ToolStripMenuItem_Course_MI_F_SCRATCH.Name = "ToolStripMenuItem_Course_MI_F_SCRATCH"
        Me.ToolStripMenuItem_Course_MI_F_SCRATCH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_F_SCRATCH.Text = "SCRATCH"
        Me.ToolStripMenuItem_Course_MI_F_SCRATCH.Visible = False
        '
        'ToolStripMenuItem_Course_MI_F_ELIMINATION
        '
        Me.ToolStripMenuItem_Course_MI_F_ELIMINATION.Enabled = False
        Me.ToolStripMenuItem_Course_MI_F_ELIMINATION.Name = "ToolStripMenuItem_Course_MI_F_ELIMINATION"
        Me.ToolStripMenuItem_Course_MI_F_ELIMINATION.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItem_Course_MI_F_ELIMINATION.Text = "ELIMINATION"
        Me.ToolStripMenuItem_Course_MI_F_ELIMINATION.Visible = False
        '
        'ToolStripMenuItem_ClassInd
        '
        Me.ToolStripMenuItem_ClassInd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_ClassInd_PL, Me.ToolStripMenuItem_ClassInd_PO, Me.ToolStripMenuItem_ClassInd_PU, Me.ToolStripMenuItem_ClassInd_BE, Me.ToolStripMenuItem_ClassInd_BE_G, Me.ToolStripMenuItem_ClassInd_BE_F, Me.ToolStripMenuItem_ClassInd_MI, Me.ToolStripMenuItem_ClassInd_MI_G, Me.ToolStripMenuItem_ClassInd_MI_F})
        Me.ToolStripMenuItem_ClassInd.Enabled = False
        Me.ToolStripMenuItem_ClassInd.Name = "ToolStripMenuItem_ClassInd"
        Me.ToolStripMenuItem_ClassInd.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem_ClassInd.Text = "CLASSEMENT INDIVIDUEL"
        '
        'ToolStripMenuItem_ClassInd_PL
        '
        Me.ToolStripMenuItem_ClassInd_PL.Name = "ToolStripMenuItem_ClassInd_PL"
        Me.ToolStripMenuItem_ClassInd_PL.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_ClassInd_PL.Text = "PRE-LICENCIES"
        Me.ToolStripMenuItem_ClassInd_PL.Visible = False
        '
        'ToolStripMenuItem_ClassInd_PO
        '
        Me.ToolStripMenuItem_ClassInd_PO.Name = "ToolStripMenuItem_ClassInd_PO"
        Me.ToolStripMenuItem_ClassInd_PO.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_ClassInd_PO.Text = "POUSSINS"
        Me.ToolStripMenuItem_ClassInd_PO.Visible = False
        '
        'ToolStripMenuItem_ClassInd_PU
        '
        Me.ToolStripMenuItem_ClassInd_PU.Name = "ToolStripMenuItem_ClassInd_PU"
        Me.ToolStripMenuItem_ClassInd_PU.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_ClassInd_PU.Text = "PUPILLES"
        Me.ToolStripMenuItem_ClassInd_PU.Visible = False
        '
        'ToolStripMenuItem_ClassInd_BE
        '
        Me.ToolStripMenuItem_ClassInd_BE.Name = "ToolStripMenuItem_ClassInd_BE"
        Me.ToolStripMenuItem_ClassInd_BE.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_ClassInd_BE.Text = "BENJAMINS"
        Me.ToolStripMenuItem_ClassInd_BE.Visible = False
        '
        'ToolStripMenuItem_ClassInd_BE_G
        '
        Me.ToolStripMenuItem_ClassInd_BE_G.Name = "ToolStripMenuItem_ClassInd_BE_G"
        Me.ToolStripMenuItem_ClassInd_BE_G.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_ClassInd_BE_G.Text = "BENJAMINS GARCONS"
        Me.ToolStripMenuItem_ClassInd_BE_G.Visible = False
        '
        'ToolStripMenuItem_ClassInd_BE_F
        '
        Me.ToolStripMenuItem_ClassInd_BE_F.Name = "ToolStripMenuItem_ClassInd_BE_F"
        Me.ToolStripMenuItem_ClassInd_BE_F.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_ClassInd_BE_F.Text = "BENJAMINS FILLES"
        Me.ToolStripMenuItem_ClassInd_BE_F.Visible = False
        '
        'ToolStripMenuItem_ClassInd_MI
        '
        Me.ToolStripMenuItem_ClassInd_MI.Name = "ToolStripMenuItem_ClassInd_MI"
        Me.ToolStripMenuItem_ClassInd_MI.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_ClassInd_MI.Text = "MINIMES"
        Me.ToolStripMenuItem_ClassInd_MI.Visible = False
        '
        'ToolStripMenuItem_ClassInd_MI_G
        '
        Me.ToolStripMenuItem_ClassInd_MI_G.Name = "ToolStripMenuItem_ClassInd_MI_G"
        Me.ToolStripMenuItem_ClassInd_MI_G.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_ClassInd_MI_G.Text = "MINIMES GARCONS"
        Me.ToolStripMenuItem_ClassInd_MI_G.Visible = False
        '
        'ToolStripMenuItem_ClassInd_MI_F
        '
        Me.ToolStripMenuItem_ClassInd_MI_F.Name = "ToolStripMenuItem_ClassInd_MI_F"
        Me.ToolStripMenuItem_ClassInd_MI_F.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem_ClassInd_MI_F.Text = "MINIMES FILLES"
        Me.ToolStripMenuItem_ClassInd_MI_F.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(207, 6)
        '
        'ToolStripMenuItem_ClassClub
        '
        Me.ToolStripMenuItem_ClassClub.Enabled = False
        Me.ToolStripMenuItem_ClassClub.Name = "ToolStripMenuItem_ClassClub"
        Me.ToolStripMenuItem_ClassClub.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem_ClassClub.Text = "CLASSEMENT CLUB"
        '
        'ToolStripMenuItem_DetailClub
        '
        Me.ToolStripMenuItem_DetailClub.Enabled = False
        Me.ToolStripMenuItem_DetailClub.Name = "ToolStripMenuItem_DetailClub"
        Me.ToolStripMenuItem_DetailClub.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem_DetailClub.Text = "DETAILS POINTS CLUB"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(207, 6)
        '
        'ToolStripMenuItem_EtatResultat
        '
        Me.ToolStripMenuItem_EtatResultat.Enabled = False
        Me.ToolStripMenuItem_EtatResultat.Name = "ToolStripMenuItem_EtatResultat"
        Me.ToolStripMenuItem_EtatResultat.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem_EtatResultat.Text = "ETAT DE RESULTAT"
        '
        'ToolStripMenuItem_FicheSecurite
        '
        Me.ToolStripMenuItem_FicheSecurite.Enabled = False
        Me.ToolStripMenuItem_FicheSecurite.Name = "ToolStripMenuItem_FicheSecurite"
        Me.ToolStripMenuItem_FicheSecurite.Size = New System.Drawing.Size(210, 22)
        Me.ToolStripMenuItem_FicheSecurite.Text = "FICHE DE SECURITE"
        '
        'RadioButtonEquipeOUI
        '
        Me.RadioButtonEquipeOUI.AutoSize = True
        Me.RadioButtonEquipeOUI.Checked = True
        Me.RadioButtonEquipeOUI.Enabled = False
        Me.RadioButtonEquipeOUI.Location = New System.Drawing.Point(10, 19)
        Me.RadioButtonEquipeOUI.Name = "RadioButtonEquipeOUI"
        Me.RadioButtonEquipeOUI.Size = New System.Drawing.Size(44, 17)
        Me.RadioButtonEquipeOUI.TabIndex = 19
        Me.RadioButtonEquipeOUI.TabStop = True
        Me.RadioButtonEquipeOUI.Text = "OUI"
        Me.RadioButtonEquipeOUI.UseVisualStyleBackColor = True
        '
        'RadioButtonEquipeNON
        '
        Me.RadioButtonEquipeNON.AutoSize = True
        Me.RadioButtonEquipeNON.Enabled = False
        Me.RadioButtonEquipeNON.Location = New System.Drawing.Point(58, 19)
        Me.RadioButtonEquipeNON.Name = "RadioButtonEquipeNON"
        Me.RadioButtonEquipeNON.Size = New System.Drawing.Size(49, 17)
        Me.RadioButtonEquipeNON.TabIndex = 20
        Me.RadioButtonEquipeNON.Text = "NON"
        Me.RadioButtonEquipeNON.UseVisualStyleBackColor = True
        '
        'GroupBoxEquipe
        '
        Me.GroupBoxEquipe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxEquipe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBoxEquipe.Controls.Add(Me.RadioButtonEquipeOUI)
        Me.GroupBoxEquipe.Controls.Add(Me.RadioButtonEquipeNON)
        Me.GroupBoxEquipe.Location = New System.Drawing.Point(27, 105)
        Me.GroupBoxEquipe.Name = "GroupBoxEquipe"
        Me.GroupBoxEquipe.Size = New System.Drawing.Size(113, 43)
        Me.GroupBoxEquipe.TabIndex = 21
        Me.GroupBoxEquipe.TabStop = False
        Me.GroupBoxEquipe.Text = "  Classement CLUB"
        '
        'PictureFleche5
        '
        Me.PictureFleche5.ErrorImage = Nothing
        Me.PictureFleche5.Location = New System.Drawing.Point(297, 537)
        Me.PictureFleche5.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureFleche5.Name = "PictureFleche5"
        Me.PictureFleche5.Size = New System.Drawing.Size(26, 26)
        Me.PictureFleche5.TabIndex = 22
        Me.PictureFleche5.TabStop = False
        '
        'ButtonArbitrage
        '
        Me.ButtonArbitrage.Location = New System.Drawing.Point(221, 489)
        Me.ButtonArbitrage.Name = "ButtonArbitrage"
        Me.ButtonArbitrage.Size = New System.Drawing.Size(180, 45)
        Me.ButtonArbitrage.TabIndex = 23
        Me.ButtonArbitrage.Text = "Pénalité Club"
        Me.ButtonArbitrage.UseVisualStyleBackColor = True
        '
        'PictureFleche1
        '
        Me.PictureFleche1.ErrorImage = Nothing
        Me.PictureFleche1.Location = New System.Drawing.Point(372, 369)
        Me.PictureFleche1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureFleche1.Name = "PictureFleche1"
        Me.PictureFleche1.Size = New System.Drawing.Size(45, 16)
        Me.PictureFleche1.TabIndex = 25
        Me.PictureFleche1.TabStop = False
        '
        'PictureFleche3
        '
        Me.PictureFleche3.ErrorImage = Nothing
        Me.PictureFleche3.Location = New System.Drawing.Point(603, 369)
        Me.PictureFleche3.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureFleche3.Name = "PictureFleche3"
        Me.PictureFleche3.Size = New System.Drawing.Size(45, 16)
        Me.PictureFleche3.TabIndex = 26
        Me.PictureFleche3.TabStop = False
        '
        'PictureFleche4
        '
        Me.PictureFleche4.ErrorImage = Nothing
        Me.PictureFleche4.Location = New System.Drawing.Point(603, 409)
        Me.PictureFleche4.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureFleche4.Name = "PictureFleche4"
        Me.PictureFleche4.Size = New System.Drawing.Size(45, 16)
        Me.PictureFleche4.TabIndex = 27
        Me.PictureFleche4.TabStop = False
        '
        'ButtonEXCELPDF
        '
        Me.ButtonEXCELPDF.Location = New System.Drawing.Point(546, 566)
        Me.ButtonEXCELPDF.Name = "ButtonEXCELPDF"
        Me.ButtonEXCELPDF.Size = New System.Drawing.Size(180, 45)
        Me.ButtonEXCELPDF.TabIndex = 30
        Me.ButtonEXCELPDF.Text = "Fichiers Résultats EXCEL && PDF"
        Me.ButtonEXCELPDF.UseVisualStyleBackColor = True
        '
        'PanelEntete
        '
        Me.PanelEntete.Controls.Add(Me.Label1)
        Me.PanelEntete.Controls.Add(Me.TextBoxLieuEpreuve)
        Me.PanelEntete.Controls.Add(Me.LabelDateEpreuve)
        Me.PanelEntete.Controls.Add(Me.TextBoxDateEpreuve)
        Me.PanelEntete.Controls.Add(Me.LabelNameEpreuve)
        Me.PanelEntete.Controls.Add(Me.TextBoxNameEpreuve)
        Me.PanelEntete.Location = New System.Drawing.Point(179, 43)
        Me.PanelEntete.Name = "PanelEntete"
        Me.PanelEntete.Size = New System.Drawing.Size(776, 56)
        Me.PanelEntete.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(556, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "LIEU DE L'EPREUVE"
        '
        'TextBoxLieuEpreuve
        '
        Me.TextBoxLieuEpreuve.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TextBoxLieuEpreuve.Location = New System.Drawing.Point(512, 22)
        Me.TextBoxLieuEpreuve.Name = "TextBoxLieuEpreuve"
        Me.TextBoxLieuEpreuve.Size = New System.Drawing.Size(249, 22)
        Me.TextBoxLieuEpreuve.TabIndex = 4
        Me.TextBoxLieuEpreuve.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelDateEpreuve
        '
        Me.LabelDateEpreuve.AutoSize = True
        Me.LabelDateEpreuve.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDateEpreuve.Location = New System.Drawing.Point(18, 6)
        Me.LabelDateEpreuve.Name = "LabelDateEpreuve"
        Me.LabelDateEpreuve.Size = New System.Drawing.Size(162, 16)
        Me.LabelDateEpreuve.TabIndex = 3
        Me.LabelDateEpreuve.Text = "DATE DE L'EPREUVE"
        '
        'TextBoxDateEpreuve
        '
        Me.TextBoxDateEpreuve.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDateEpreuve.Location = New System.Drawing.Point(14, 22)
        Me.TextBoxDateEpreuve.Name = "TextBoxDateEpreuve"
        Me.TextBoxDateEpreuve.Size = New System.Drawing.Size(166, 22)
        Me.TextBoxDateEpreuve.TabIndex = 2
        Me.TextBoxDateEpreuve.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelNameEpreuve
        '
        Me.LabelNameEpreuve.AutoSize = True
        Me.LabelNameEpreuve.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNameEpreuve.Location = New System.Drawing.Point(272, 6)
        Me.LabelNameEpreuve.Name = "LabelNameEpreuve"
        Me.LabelNameEpreuve.Size = New System.Drawing.Size(155, 16)
        Me.LabelNameEpreuve.TabIndex = 1
        Me.LabelNameEpreuve.Text = "NOM DE L'EPREUVE"
        '
        'TextBoxNameEpreuve
        '
        Me.TextBoxNameEpreuve.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNameEpreuve.Location = New System.Drawing.Point(186, 22)
        Me.TextBoxNameEpreuve.Name = "TextBoxNameEpreuve"
        Me.TextBoxNameEpreuve.Size = New System.Drawing.Size(320, 22)
        Me.TextBoxNameEpreuve.TabIndex = 0
        Me.TextBoxNameEpreuve.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonEtatResultat
        '
        Me.ButtonEtatResultat.Location = New System.Drawing.Point(452, 489)
        Me.ButtonEtatResultat.Name = "ButtonEtatResultat"
        Me.ButtonEtatResultat.Size = New System.Drawing.Size(180, 45)
        Me.ButtonEtatResultat.TabIndex = 32
        Me.ButtonEtatResultat.Text = "Etat de Résultats"
        Me.ButtonEtatResultat.UseVisualStyleBackColor = True
        '
        'ButtonFicheSecurite
        '
        Me.ButtonFicheSecurite.Location = New System.Drawing.Point(643, 489)
        Me.ButtonFicheSecurite.Name = "ButtonFicheSecurite"
        Me.ButtonFicheSecurite.Size = New System.Drawing.Size(180, 45)
        Me.ButtonFicheSecurite.TabIndex = 33
        Me.ButtonFicheSecurite.Text = "Fiche de Sécurité"
        Me.ButtonFicheSecurite.UseVisualStyleBackColor = True
        '
        'FormMenuGENE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 693)
        Me.Controls.Add(Me.ButtonFicheSecurite)
        Me.Controls.Add(Me.ButtonEtatResultat)
        Me.Controls.Add(Me.PanelEntete)
        Me.Controls.Add(Me.ButtonEXCELPDF)
        Me.Controls.Add(Me.PictureFleche4)
        Me.Controls.Add(Me.PictureFleche3)
        Me.Controls.Add(Me.PictureFleche1)
        Me.Controls.Add(Me.ButtonArbitrage)
        Me.Controls.Add(Me.PictureFleche5)
        Me.Controls.Add(Me.GroupBoxEquipe)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PictureFleche2)
        Me.Controls.Add(Me.ButtonLockLogiciel)
        Me.Controls.Add(Me.ButtonClassClub)
        Me.Controls.Add(Me.ButtonAddDelCoureurs)
        Me.Controls.Add(Me.ButtonValEpreuves)
        Me.Controls.Add(Me.ButtonImpCoureurs)
        Me.Controls.Add(Me.ButtonImpEngInternet)
        Me.Controls.Add(Me.PictureLogoComite)
        Me.Controls.Add(Me.PictureMaillot)
        Me.Controls.Add(Me.PanelGrilles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "FormMenuGENE"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.Text = "LOIRE-ATLANTIQUE (44) : Ecole de Vélo"
        CType(Me.PictureLogoComite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureMaillot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelGrilles.ResumeLayout(False)
        Me.PanelGrilles.PerformLayout()
        CType(Me.PictureFleche2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBoxEquipe.ResumeLayout(False)
        Me.GroupBoxEquipe.PerformLayout()
        CType(Me.PictureFleche5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureFleche1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureFleche3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureFleche4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEntete.ResumeLayout(False)
        Me.PanelEntete.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
