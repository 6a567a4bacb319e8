Partial Class FormMenuGENE
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'CheckBox_PISTE_MI_F_POINTS
        '
        Me.CheckBox_PISTE_MI_F_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_MI_F_POINTS
        '
        Me.CheckBox_PISTE_S_MI_F_POINTS.AutoSize = True
        Me.CheckBox_PISTE_S_MI_F_POINTS.Location = New System.Drawing.Point(373, 182)
        Me.CheckBox_PISTE_S_MI_F_POINTS.Name = "CheckBox_PISTE_S_MI_F_POINTS"
        Me.CheckBox_PISTE_S_MI_F_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_MI_F_POINTS.TabIndex = 122
        Me.CheckBox_PISTE_S_MI_F_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_F_VITESSE
        '
        Me.CheckBox_PISTE_MI_F_VITESSE.AutoSize = True
        Me.CheckBox_PISTE_MI_F_VITESSE.Location = New System.Drawing.Point(346, 182)
        Me.CheckBox_PISTE_MI_F_VITESSE.Name = "CheckBox_PISTE_MI_F_VITESSE"
        Me.CheckBox_PISTE_MI_F_VITESSE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_F_VITESSE.TabIndex = 121
        Me.CheckBox_PISTE_MI_F_VITESSE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_F_ROUTE
        '
        Me.CheckBox_ROUTE_MI_F_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_MI_F_ROUTE.Location = New System.Drawing.Point(205, 182)
        Me.CheckBox_ROUTE_MI_F_ROUTE.Name = "CheckBox_ROUTE_MI_F_ROUTE"
        Me.CheckBox_ROUTE_MI_F_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_F_ROUTE.TabIndex = 120
        Me.CheckBox_ROUTE_MI_F_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_S_MI_F_ROUTE
        '
        Me.CheckBox_ROUTE_S_MI_F_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_S_MI_F_ROUTE.Location = New System.Drawing.Point(190, 182)
        Me.CheckBox_ROUTE_S_MI_F_ROUTE.Name = "CheckBox_ROUTE_S_MI_F_ROUTE"
        Me.CheckBox_ROUTE_S_MI_F_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_S_MI_F_ROUTE.TabIndex = 119
        Me.CheckBox_ROUTE_S_MI_F_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_F_VITESSE_P
        '
        Me.CheckBox_ROUTE_MI_F_VITESSE_P.AutoSize = True
        Me.CheckBox_ROUTE_MI_F_VITESSE_P.Location = New System.Drawing.Point(163, 182)
        Me.CheckBox_ROUTE_MI_F_VITESSE_P.Name = "CheckBox_ROUTE_MI_F_VITESSE_P"
        Me.CheckBox_ROUTE_MI_F_VITESSE_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_F_VITESSE_P.TabIndex = 118
        Me.CheckBox_ROUTE_MI_F_VITESSE_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_F_VITESSE_T
        '
        Me.CheckBox_ROUTE_MI_F_VITESSE_T.AutoSize = True
        Me.CheckBox_ROUTE_MI_F_VITESSE_T.Location = New System.Drawing.Point(136, 182)
        Me.CheckBox_ROUTE_MI_F_VITESSE_T.Name = "CheckBox_ROUTE_MI_F_VITESSE_T"
        Me.CheckBox_ROUTE_MI_F_VITESSE_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_F_VITESSE_T.TabIndex = 117
        Me.CheckBox_ROUTE_MI_F_VITESSE_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_F_CYCLO_P
        '
        Me.CheckBox_ROUTE_MI_F_CYCLO_P.AutoSize = True
        Me.CheckBox_ROUTE_MI_F_CYCLO_P.Location = New System.Drawing.Point(109, 182)
        Me.CheckBox_ROUTE_MI_F_CYCLO_P.Name = "CheckBox_ROUTE_MI_F_CYCLO_P"
        Me.CheckBox_ROUTE_MI_F_CYCLO_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_F_CYCLO_P.TabIndex = 116
        Me.CheckBox_ROUTE_MI_F_CYCLO_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_F_CYCLO_T
        '
        Me.CheckBox_ROUTE_MI_F_CYCLO_T.AutoSize = True
        Me.CheckBox_ROUTE_MI_F_CYCLO_T.Location = New System.Drawing.Point(82, 182)
        Me.CheckBox_ROUTE_MI_F_CYCLO_T.Name = "CheckBox_ROUTE_MI_F_CYCLO_T"
        Me.CheckBox_ROUTE_MI_F_CYCLO_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_F_CYCLO_T.TabIndex = 115
        Me.CheckBox_ROUTE_MI_F_CYCLO_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_F_JEUX
        '
        Me.CheckBox_ROUTE_MI_F_JEUX.AutoSize = True
        Me.CheckBox_ROUTE_MI_F_JEUX.Location = New System.Drawing.Point(3, 182)
        Me.CheckBox_ROUTE_MI_F_JEUX.Name = "CheckBox_ROUTE_MI_F_JEUX"
        Me.CheckBox_ROUTE_MI_F_JEUX.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_F_JEUX.TabIndex = 114
        Me.CheckBox_ROUTE_MI_F_JEUX.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_G_ELIMINATION
        '
        Me.CheckBox_PISTE_MI_G_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_MI_G_ELIMINATION.Location = New System.Drawing.Point(472, 162)
        Me.CheckBox_PISTE_MI_G_ELIMINATION.Name = "CheckBox_PISTE_MI_G_ELIMINATION"
        Me.CheckBox_PISTE_MI_G_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_G_ELIMINATION.TabIndex = 113
        Me.CheckBox_PISTE_MI_G_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_MI_G_ELIMINATION
        '
        Me.CheckBox_PISTE_S_MI_G_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_S_MI_G_ELIMINATION.Location = New System.Drawing.Point(457, 162)
        Me.CheckBox_PISTE_S_MI_G_ELIMINATION.Name = "CheckBox_PISTE_S_MI_G_ELIMINATION"
        Me.CheckBox_PISTE_S_MI_G_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_MI_G_ELIMINATION.TabIndex = 112
        Me.CheckBox_PISTE_S_MI_G_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_G_SCRATCH
        '
        Me.CheckBox_PISTE_MI_G_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_MI_G_SCRATCH.Location = New System.Drawing.Point(430, 162)
        Me.CheckBox_PISTE_MI_G_SCRATCH.Name = "CheckBox_PISTE_MI_G_SCRATCH"
        Me.CheckBox_PISTE_MI_G_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_G_SCRATCH.TabIndex = 111
        Me.CheckBox_PISTE_MI_G_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_MI_G_SCRATCH
        '
        Me.CheckBox_PISTE_S_MI_G_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_S_MI_G_SCRATCH.Location = New System.Drawing.Point(415, 162)
        Me.CheckBox_PISTE_S_MI_G_SCRATCH.Name = "CheckBox_PISTE_S_MI_G_SCRATCH"
        Me.CheckBox_PISTE_S_MI_G_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_MI_G_SCRATCH.TabIndex = 110
        Me.CheckBox_PISTE_S_MI_G_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_G_POINTS
        '
        Me.CheckBox_PISTE_MI_G_POINTS.AutoSize = True
        Me.CheckBox_PISTE_MI_G_POINTS.Location = New System.Drawing.Point(388, 162)
        Me.CheckBox_PISTE_MI_G_POINTS.Name = "CheckBox_PISTE_MI_G_POINTS"
        Me.CheckBox_PISTE_MI_G_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_G_POINTS.TabIndex = 109
        Me.CheckBox_PISTE_MI_G_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_MI_G_POINTS
        '
        Me.CheckBox_PISTE_S_MI_G_POINTS.AutoSize = True
        Me.CheckBox_PISTE_S_MI_G_POINTS.Location = New System.Drawing.Point(373, 162)
        Me.CheckBox_PISTE_S_MI_G_POINTS.Name = "CheckBox_PISTE_S_MI_G_POINTS"
        Me.CheckBox_PISTE_S_MI_G_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_MI_G_POINTS.TabIndex = 108
        Me.CheckBox_PISTE_S_MI_G_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_G_VITESSE
        '
        Me.CheckBox_PISTE_MI_G_VITESSE.AutoSize = True
        Me.CheckBox_PISTE_MI_G_VITESSE.Location = New System.Drawing.Point(346, 162)
        Me.CheckBox_PISTE_MI_G_VITESSE.Name = "CheckBox_PISTE_MI_G_VITESSE"
        Me.CheckBox_PISTE_MI_G_VITESSE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_G_VITESSE.TabIndex = 107
        Me.CheckBox_PISTE_MI_G_VITESSE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_G_ROUTE
        '
        Me.CheckBox_ROUTE_MI_G_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_MI_G_ROUTE.Location = New System.Drawing.Point(205, 162)
        Me.CheckBox_ROUTE_MI_G_ROUTE.Name = "CheckBox_ROUTE_MI_G_ROUTE"
        Me.CheckBox_ROUTE_MI_G_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_G_ROUTE.TabIndex = 106
        Me.CheckBox_ROUTE_MI_G_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_S_MI_G_ROUTE
        '
        Me.CheckBox_ROUTE_S_MI_G_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_S_MI_G_ROUTE.Location = New System.Drawing.Point(190, 162)
        Me.CheckBox_ROUTE_S_MI_G_ROUTE.Name = "CheckBox_ROUTE_S_MI_G_ROUTE"
        Me.CheckBox_ROUTE_S_MI_G_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_S_MI_G_ROUTE.TabIndex = 105
        Me.CheckBox_ROUTE_S_MI_G_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_G_VITESSE_P
        '
        Me.CheckBox_ROUTE_MI_G_VITESSE_P.AutoSize = True
        Me.CheckBox_ROUTE_MI_G_VITESSE_P.Location = New System.Drawing.Point(163, 162)
        Me.CheckBox_ROUTE_MI_G_VITESSE_P.Name = "CheckBox_ROUTE_MI_G_VITESSE_P"
        Me.CheckBox_ROUTE_MI_G_VITESSE_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_G_VITESSE_P.TabIndex = 104
        Me.CheckBox_ROUTE_MI_G_VITESSE_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_G_VITESSE_T
        '
        Me.CheckBox_ROUTE_MI_G_VITESSE_T.AutoSize = True
        Me.CheckBox_ROUTE_MI_G_VITESSE_T.Location = New System.Drawing.Point(136, 162)
        Me.CheckBox_ROUTE_MI_G_VITESSE_T.Name = "CheckBox_ROUTE_MI_G_VITESSE_T"
        Me.CheckBox_ROUTE_MI_G_VITESSE_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_G_VITESSE_T.TabIndex = 103
        Me.CheckBox_ROUTE_MI_G_VITESSE_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_G_CYCLO_P
        '
        Me.CheckBox_ROUTE_MI_G_CYCLO_P.AutoSize = True
        Me.CheckBox_ROUTE_MI_G_CYCLO_P.Location = New System.Drawing.Point(109, 162)
        Me.CheckBox_ROUTE_MI_G_CYCLO_P.Name = "CheckBox_ROUTE_MI_G_CYCLO_P"
        Me.CheckBox_ROUTE_MI_G_CYCLO_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_G_CYCLO_P.TabIndex = 102
        Me.CheckBox_ROUTE_MI_G_CYCLO_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_G_CYCLO_T
        '
        Me.CheckBox_ROUTE_MI_G_CYCLO_T.AutoSize = True
        Me.CheckBox_ROUTE_MI_G_CYCLO_T.Location = New System.Drawing.Point(82, 162)
        Me.CheckBox_ROUTE_MI_G_CYCLO_T.Name = "CheckBox_ROUTE_MI_G_CYCLO_T"
        Me.CheckBox_ROUTE_MI_G_CYCLO_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_G_CYCLO_T.TabIndex = 101
        Me.CheckBox_ROUTE_MI_G_CYCLO_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_G_JEUX
        '
        Me.CheckBox_ROUTE_MI_G_JEUX.AutoSize = True
        Me.CheckBox_ROUTE_MI_G_JEUX.Location = New System.Drawing.Point(3, 162)
        Me.CheckBox_ROUTE_MI_G_JEUX.Name = "CheckBox_ROUTE_MI_G_JEUX"
        Me.CheckBox_ROUTE_MI_G_JEUX.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_G_JEUX.TabIndex = 100
        Me.CheckBox_ROUTE_MI_G_JEUX.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_F_ELIMINATION
        '
        Me.CheckBox_PISTE_BE_F_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_BE_F_ELIMINATION.Location = New System.Drawing.Point(472, 142)
        Me.CheckBox_PISTE_BE_F_ELIMINATION.Name = "CheckBox_PISTE_BE_F_ELIMINATION"
        Me.CheckBox_PISTE_BE_F_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_F_ELIMINATION.TabIndex = 99
        Me.CheckBox_PISTE_BE_F_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_BE_F_ELIMINATION
        '
        Me.CheckBox_PISTE_S_BE_F_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_S_BE_F_ELIMINATION.Location = New System.Drawing.Point(457, 142)
        Me.CheckBox_PISTE_S_BE_F_ELIMINATION.Name = "CheckBox_PISTE_S_BE_F_ELIMINATION"
        Me.CheckBox_PISTE_S_BE_F_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_BE_F_ELIMINATION.TabIndex = 98
        Me.CheckBox_PISTE_S_BE_F_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_F_SCRATCH
        '
        Me.CheckBox_PISTE_BE_F_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_BE_F_SCRATCH.Location = New System.Drawing.Point(430, 142)
        Me.CheckBox_PISTE_BE_F_SCRATCH.Name = "CheckBox_PISTE_BE_F_SCRATCH"
        Me.CheckBox_PISTE_BE_F_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_F_SCRATCH.TabIndex = 97
        Me.CheckBox_PISTE_BE_F_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_BE_F_SCRATCH
        '
        Me.CheckBox_PISTE_S_BE_F_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_S_BE_F_SCRATCH.Location = New System.Drawing.Point(415, 142)
        Me.CheckBox_PISTE_S_BE_F_SCRATCH.Name = "CheckBox_PISTE_S_BE_F_SCRATCH"
        Me.CheckBox_PISTE_S_BE_F_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_BE_F_SCRATCH.TabIndex = 96
        Me.CheckBox_PISTE_S_BE_F_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_F_POINTS
        '
        Me.CheckBox_PISTE_BE_F_POINTS.AutoSize = True
        Me.CheckBox_PISTE_BE_F_POINTS.Location = New System.Drawing.Point(388, 142)
        Me.CheckBox_PISTE_BE_F_POINTS.Name = "CheckBox_PISTE_BE_F_POINTS"
        Me.CheckBox_PISTE_BE_F_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_F_POINTS.TabIndex = 95
        Me.CheckBox_PISTE_BE_F_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_BE_F_POINTS
        '
        Me.CheckBox_PISTE_S_BE_F_POINTS.AutoSize = True
        Me.CheckBox_PISTE_S_BE_F_POINTS.Location = New System.Drawing.Point(373, 142)
        Me.CheckBox_PISTE_S_BE_F_POINTS.Name = "CheckBox_PISTE_S_BE_F_POINTS"
        Me.CheckBox_PISTE_S_BE_F_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_BE_F_POINTS.TabIndex = 94
        Me.CheckBox_PISTE_S_BE_F_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_F_VITESSE
        '
        Me.CheckBox_PISTE_BE_F_VITESSE.AutoSize = True
        Me.CheckBox_PISTE_BE_F_VITESSE.Location = New System.Drawing.Point(346, 142)
        Me.CheckBox_PISTE_BE_F_VITESSE.Name = "CheckBox_PISTE_BE_F_VITESSE"
        Me.CheckBox_PISTE_BE_F_VITESSE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_F_VITESSE.TabIndex = 93
        Me.CheckBox_PISTE_BE_F_VITESSE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_F_ROUTE
        '
        Me.CheckBox_ROUTE_BE_F_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_BE_F_ROUTE.Location = New System.Drawing.Point(205, 142)
        Me.CheckBox_ROUTE_BE_F_ROUTE.Name = "CheckBox_ROUTE_BE_F_ROUTE"
        Me.CheckBox_ROUTE_BE_F_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_F_ROUTE.TabIndex = 92
        Me.CheckBox_ROUTE_BE_F_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_S_BE_F_ROUTE
        '
        Me.CheckBox_ROUTE_S_BE_F_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_S_BE_F_ROUTE.Location = New System.Drawing.Point(190, 142)
        Me.CheckBox_ROUTE_S_BE_F_ROUTE.Name = "CheckBox_ROUTE_S_BE_F_ROUTE"
        Me.CheckBox_ROUTE_S_BE_F_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_S_BE_F_ROUTE.TabIndex = 91
        Me.CheckBox_ROUTE_S_BE_F_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_F_VITESSE_P
        '
        Me.CheckBox_ROUTE_BE_F_VITESSE_P.AutoSize = True
        Me.CheckBox_ROUTE_BE_F_VITESSE_P.Location = New System.Drawing.Point(163, 142)
        Me.CheckBox_ROUTE_BE_F_VITESSE_P.Name = "CheckBox_ROUTE_BE_F_VITESSE_P"
        Me.CheckBox_ROUTE_BE_F_VITESSE_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_F_VITESSE_P.TabIndex = 90
        Me.CheckBox_ROUTE_BE_F_VITESSE_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_F_VITESSE_T
        '
        Me.CheckBox_ROUTE_BE_F_VITESSE_T.AutoSize = True
        Me.CheckBox_ROUTE_BE_F_VITESSE_T.Location = New System.Drawing.Point(136, 142)
        Me.CheckBox_ROUTE_BE_F_VITESSE_T.Name = "CheckBox_ROUTE_BE_F_VITESSE_T"
        Me.CheckBox_ROUTE_BE_F_VITESSE_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_F_VITESSE_T.TabIndex = 89
        Me.CheckBox_ROUTE_BE_F_VITESSE_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_F_CYCLO_P
        '
        Me.CheckBox_ROUTE_BE_F_CYCLO_P.AutoSize = True
        Me.CheckBox_ROUTE_BE_F_CYCLO_P.Location = New System.Drawing.Point(109, 142)
        Me.CheckBox_ROUTE_BE_F_CYCLO_P.Name = "CheckBox_ROUTE_BE_F_CYCLO_P"
        Me.CheckBox_ROUTE_BE_F_CYCLO_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_F_CYCLO_P.TabIndex = 88
        Me.CheckBox_ROUTE_BE_F_CYCLO_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_F_CYCLO_T
        '
        Me.CheckBox_ROUTE_BE_F_CYCLO_T.AutoSize = True
        Me.CheckBox_ROUTE_BE_F_CYCLO_T.Location = New System.Drawing.Point(82, 142)
        Me.CheckBox_ROUTE_BE_F_CYCLO_T.Name = "CheckBox_ROUTE_BE_F_CYCLO_T"
        Me.CheckBox_ROUTE_BE_F_CYCLO_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_F_CYCLO_T.TabIndex = 87
        Me.CheckBox_ROUTE_BE_F_CYCLO_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_F_JEUX
        '
        Me.CheckBox_ROUTE_BE_F_JEUX.AutoSize = True
        Me.CheckBox_ROUTE_BE_F_JEUX.Location = New System.Drawing.Point(3, 142)
        Me.CheckBox_ROUTE_BE_F_JEUX.Name = "CheckBox_ROUTE_BE_F_JEUX"
        Me.CheckBox_ROUTE_BE_F_JEUX.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_F_JEUX.TabIndex = 86
        Me.CheckBox_ROUTE_BE_F_JEUX.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_G_ELIMINATION
        '
        Me.CheckBox_PISTE_BE_G_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_BE_G_ELIMINATION.Location = New System.Drawing.Point(472, 122)
        Me.CheckBox_PISTE_BE_G_ELIMINATION.Name = "CheckBox_PISTE_BE_G_ELIMINATION"
        Me.CheckBox_PISTE_BE_G_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_G_ELIMINATION.TabIndex = 85
        Me.CheckBox_PISTE_BE_G_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_BE_G_ELIMINATION
        '
        Me.CheckBox_PISTE_S_BE_G_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_S_BE_G_ELIMINATION.Location = New System.Drawing.Point(457, 122)
        Me.CheckBox_PISTE_S_BE_G_ELIMINATION.Name = "CheckBox_PISTE_S_BE_G_ELIMINATION"
        Me.CheckBox_PISTE_S_BE_G_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_BE_G_ELIMINATION.TabIndex = 84
        Me.CheckBox_PISTE_S_BE_G_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_G_SCRATCH
        '
        Me.CheckBox_PISTE_BE_G_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_BE_G_SCRATCH.Location = New System.Drawing.Point(430, 122)
        Me.CheckBox_PISTE_BE_G_SCRATCH.Name = "CheckBox_PISTE_BE_G_SCRATCH"
        Me.CheckBox_PISTE_BE_G_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_G_SCRATCH.TabIndex = 83
        Me.CheckBox_PISTE_BE_G_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_BE_G_SCRATCH
        '
        Me.CheckBox_PISTE_S_BE_G_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_S_BE_G_SCRATCH.Location = New System.Drawing.Point(415, 122)
        Me.CheckBox_PISTE_S_BE_G_SCRATCH.Name = "CheckBox_PISTE_S_BE_G_SCRATCH"
        Me.CheckBox_PISTE_S_BE_G_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_BE_G_SCRATCH.TabIndex = 82
        Me.CheckBox_PISTE_S_BE_G_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_G_POINTS
        '
        Me.CheckBox_PISTE_BE_G_POINTS.AutoSize = True
        Me.CheckBox_PISTE_BE_G_POINTS.Location = New System.Drawing.Point(388, 122)
        Me.CheckBox_PISTE_BE_G_POINTS.Name = "CheckBox_PISTE_BE_G_POINTS"
        Me.CheckBox_PISTE_BE_G_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_G_POINTS.TabIndex = 81
        Me.CheckBox_PISTE_BE_G_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_BE_G_POINTS
        '
        Me.CheckBox_PISTE_S_BE_G_POINTS.AutoSize = True
        Me.CheckBox_PISTE_S_BE_G_POINTS.Location = New System.Drawing.Point(373, 122)
        Me.CheckBox_PISTE_S_BE_G_POINTS.Name = "CheckBox_PISTE_S_BE_G_POINTS"
        Me.CheckBox_PISTE_S_BE_G_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_BE_G_POINTS.TabIndex = 80
        Me.CheckBox_PISTE_S_BE_G_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_G_VITESSE
        '
        Me.CheckBox_PISTE_BE_G_VITESSE.AutoSize = True
        Me.CheckBox_PISTE_BE_G_VITESSE.Location = New System.Drawing.Point(346, 122)
        Me.CheckBox_PISTE_BE_G_VITESSE.Name = "CheckBox_PISTE_BE_G_VITESSE"
        Me.CheckBox_PISTE_BE_G_VITESSE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_G_VITESSE.TabIndex = 79
        Me.CheckBox_PISTE_BE_G_VITESSE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_G_ROUTE
        '
        Me.CheckBox_ROUTE_BE_G_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_BE_G_ROUTE.Location = New System.Drawing.Point(205, 122)
        Me.CheckBox_ROUTE_BE_G_ROUTE.Name = "CheckBox_ROUTE_BE_G_ROUTE"
        Me.CheckBox_ROUTE_BE_G_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_G_ROUTE.TabIndex = 78
        Me.CheckBox_ROUTE_BE_G_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_S_BE_G_ROUTE
        '
        Me.CheckBox_ROUTE_S_BE_G_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_S_BE_G_ROUTE.Location = New System.Drawing.Point(190, 122)
        Me.CheckBox_ROUTE_S_BE_G_ROUTE.Name = "CheckBox_ROUTE_S_BE_G_ROUTE"
        Me.CheckBox_ROUTE_S_BE_G_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_S_BE_G_ROUTE.TabIndex = 77
        Me.CheckBox_ROUTE_S_BE_G_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_G_VITESSE_P
        '
        Me.CheckBox_ROUTE_BE_G_VITESSE_P.AutoSize = True
        Me.CheckBox_ROUTE_BE_G_VITESSE_P.Location = New System.Drawing.Point(163, 122)
        Me.CheckBox_ROUTE_BE_G_VITESSE_P.Name = "CheckBox_ROUTE_BE_G_VITESSE_P"
        Me.CheckBox_ROUTE_BE_G_VITESSE_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_G_VITESSE_P.TabIndex = 76
        Me.CheckBox_ROUTE_BE_G_VITESSE_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_G_VITESSE_T
        '
        Me.CheckBox_ROUTE_BE_G_VITESSE_T.AutoSize = True
        Me.CheckBox_ROUTE_BE_G_VITESSE_T.Location = New System.Drawing.Point(136, 122)
        Me.CheckBox_ROUTE_BE_G_VITESSE_T.Name = "CheckBox_ROUTE_BE_G_VITESSE_T"
        Me.CheckBox_ROUTE_BE_G_VITESSE_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_G_VITESSE_T.TabIndex = 75
        Me.CheckBox_ROUTE_BE_G_VITESSE_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_G_CYCLO_P
        '
        Me.CheckBox_ROUTE_BE_G_CYCLO_P.AutoSize = True
        Me.CheckBox_ROUTE_BE_G_CYCLO_P.Location = New System.Drawing.Point(109, 122)
        Me.CheckBox_ROUTE_BE_G_CYCLO_P.Name = "CheckBox_ROUTE_BE_G_CYCLO_P"
        Me.CheckBox_ROUTE_BE_G_CYCLO_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_G_CYCLO_P.TabIndex = 74
        Me.CheckBox_ROUTE_BE_G_CYCLO_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_G_CYCLO_T
        '
        Me.CheckBox_ROUTE_BE_G_CYCLO_T.AutoSize = True
        Me.CheckBox_ROUTE_BE_G_CYCLO_T.Location = New System.Drawing.Point(82, 122)
        Me.CheckBox_ROUTE_BE_G_CYCLO_T.Name = "CheckBox_ROUTE_BE_G_CYCLO_T"
        Me.CheckBox_ROUTE_BE_G_CYCLO_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_G_CYCLO_T.TabIndex = 73
        Me.CheckBox_ROUTE_BE_G_CYCLO_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_G_JEUX
        '
        Me.CheckBox_ROUTE_BE_G_JEUX.AutoSize = True
        Me.CheckBox_ROUTE_BE_G_JEUX.Location = New System.Drawing.Point(3, 122)
        Me.CheckBox_ROUTE_BE_G_JEUX.Name = "CheckBox_ROUTE_BE_G_JEUX"
        Me.CheckBox_ROUTE_BE_G_JEUX.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_G_JEUX.TabIndex = 72
        Me.CheckBox_ROUTE_BE_G_JEUX.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_ELIMINATION
        '
        Me.CheckBox_PISTE_MI_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_MI_ELIMINATION.Location = New System.Drawing.Point(472, 102)
        Me.CheckBox_PISTE_MI_ELIMINATION.Name = "CheckBox_PISTE_MI_ELIMINATION"
        Me.CheckBox_PISTE_MI_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_ELIMINATION.TabIndex = 71
        Me.CheckBox_PISTE_MI_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_MI_ELIMINATION
        '
        Me.CheckBox_PISTE_S_MI_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_S_MI_ELIMINATION.Location = New System.Drawing.Point(457, 102)
        Me.CheckBox_PISTE_S_MI_ELIMINATION.Name = "CheckBox_PISTE_S_MI_ELIMINATION"
        Me.CheckBox_PISTE_S_MI_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_MI_ELIMINATION.TabIndex = 70
        Me.CheckBox_PISTE_S_MI_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_SCRATCH
        '
        Me.CheckBox_PISTE_MI_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_MI_SCRATCH.Location = New System.Drawing.Point(430, 102)
        Me.CheckBox_PISTE_MI_SCRATCH.Name = "CheckBox_PISTE_MI_SCRATCH"
        Me.CheckBox_PISTE_MI_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_SCRATCH.TabIndex = 69
        Me.CheckBox_PISTE_MI_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_MI_SCRATCH
        '
        Me.CheckBox_PISTE_S_MI_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_S_MI_SCRATCH.Location = New System.Drawing.Point(415, 102)
        Me.CheckBox_PISTE_S_MI_SCRATCH.Name = "CheckBox_PISTE_S_MI_SCRATCH"
        Me.CheckBox_PISTE_S_MI_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_MI_SCRATCH.TabIndex = 68
        Me.CheckBox_PISTE_S_MI_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_POINTS
        '
        Me.CheckBox_PISTE_MI_POINTS.AutoSize = True
        Me.CheckBox_PISTE_MI_POINTS.Location = New System.Drawing.Point(388, 102)
        Me.CheckBox_PISTE_MI_POINTS.Name = "CheckBox_PISTE_MI_POINTS"
        Me.CheckBox_PISTE_MI_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_POINTS.TabIndex = 67
        Me.CheckBox_PISTE_MI_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_MI_POINTS
        '
        Me.CheckBox_PISTE_S_MI_POINTS.AutoSize = True
        Me.CheckBox_PISTE_S_MI_POINTS.Location = New System.Drawing.Point(373, 102)
        Me.CheckBox_PISTE_S_MI_POINTS.Name = "CheckBox_PISTE_S_MI_POINTS"
        Me.CheckBox_PISTE_S_MI_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_MI_POINTS.TabIndex = 66
        Me.CheckBox_PISTE_S_MI_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_MI_VITESSE
        '
        Me.CheckBox_PISTE_MI_VITESSE.AutoSize = True
        Me.CheckBox_PISTE_MI_VITESSE.Location = New System.Drawing.Point(346, 102)
        Me.CheckBox_PISTE_MI_VITESSE.Name = "CheckBox_PISTE_MI_VITESSE"
        Me.CheckBox_PISTE_MI_VITESSE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_MI_VITESSE.TabIndex = 65
        Me.CheckBox_PISTE_MI_VITESSE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_ROUTE
        '
        Me.CheckBox_ROUTE_MI_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_MI_ROUTE.Location = New System.Drawing.Point(205, 102)
        Me.CheckBox_ROUTE_MI_ROUTE.Name = "CheckBox_ROUTE_MI_ROUTE"
        Me.CheckBox_ROUTE_MI_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_ROUTE.TabIndex = 64
        Me.CheckBox_ROUTE_MI_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_S_MI_ROUTE
        '
        Me.CheckBox_ROUTE_S_MI_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_S_MI_ROUTE.Location = New System.Drawing.Point(190, 102)
        Me.CheckBox_ROUTE_S_MI_ROUTE.Name = "CheckBox_ROUTE_S_MI_ROUTE"
        Me.CheckBox_ROUTE_S_MI_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_S_MI_ROUTE.TabIndex = 63
        Me.CheckBox_ROUTE_S_MI_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_VITESSE_P
        '
        Me.CheckBox_ROUTE_MI_VITESSE_P.AutoSize = True
        Me.CheckBox_ROUTE_MI_VITESSE_P.Location = New System.Drawing.Point(163, 102)
        Me.CheckBox_ROUTE_MI_VITESSE_P.Name = "CheckBox_ROUTE_MI_VITESSE_P"
        Me.CheckBox_ROUTE_MI_VITESSE_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_VITESSE_P.TabIndex = 62
        Me.CheckBox_ROUTE_MI_VITESSE_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_VITESSE_T
        '
        Me.CheckBox_ROUTE_MI_VITESSE_T.AutoSize = True
        Me.CheckBox_ROUTE_MI_VITESSE_T.Location = New System.Drawing.Point(136, 102)
        Me.CheckBox_ROUTE_MI_VITESSE_T.Name = "CheckBox_ROUTE_MI_VITESSE_T"
        Me.CheckBox_ROUTE_MI_VITESSE_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_VITESSE_T.TabIndex = 61
        Me.CheckBox_ROUTE_MI_VITESSE_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_CYCLO_P
        '
        Me.CheckBox_ROUTE_MI_CYCLO_P.AutoSize = True
        Me.CheckBox_ROUTE_MI_CYCLO_P.Location = New System.Drawing.Point(109, 102)
        Me.CheckBox_ROUTE_MI_CYCLO_P.Name = "CheckBox_ROUTE_MI_CYCLO_P"
        Me.CheckBox_ROUTE_MI_CYCLO_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_CYCLO_P.TabIndex = 60
        Me.CheckBox_ROUTE_MI_CYCLO_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_CYCLO_T
        '
        Me.CheckBox_ROUTE_MI_CYCLO_T.AutoSize = True
        Me.CheckBox_ROUTE_MI_CYCLO_T.Location = New System.Drawing.Point(82, 102)
        Me.CheckBox_ROUTE_MI_CYCLO_T.Name = "CheckBox_ROUTE_MI_CYCLO_T"
        Me.CheckBox_ROUTE_MI_CYCLO_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_CYCLO_T.TabIndex = 59
        Me.CheckBox_ROUTE_MI_CYCLO_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_MI_JEUX
        '
        Me.CheckBox_ROUTE_MI_JEUX.AutoSize = True
        Me.CheckBox_ROUTE_MI_JEUX.Location = New System.Drawing.Point(3, 102)
        Me.CheckBox_ROUTE_MI_JEUX.Name = "CheckBox_ROUTE_MI_JEUX"
        Me.CheckBox_ROUTE_MI_JEUX.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_MI_JEUX.TabIndex = 58
        Me.CheckBox_ROUTE_MI_JEUX.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_ELIMINATION
        '
        Me.CheckBox_PISTE_BE_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_BE_ELIMINATION.Location = New System.Drawing.Point(472, 82)
        Me.CheckBox_PISTE_BE_ELIMINATION.Name = "CheckBox_PISTE_BE_ELIMINATION"
        Me.CheckBox_PISTE_BE_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_ELIMINATION.TabIndex = 57
        Me.CheckBox_PISTE_BE_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_BE_ELIMINATION
        '
        Me.CheckBox_PISTE_S_BE_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_S_BE_ELIMINATION.Location = New System.Drawing.Point(457, 82)
        Me.CheckBox_PISTE_S_BE_ELIMINATION.Name = "CheckBox_PISTE_S_BE_ELIMINATION"
        Me.CheckBox_PISTE_S_BE_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_BE_ELIMINATION.TabIndex = 56
        Me.CheckBox_PISTE_S_BE_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_SCRATCH
        '
        Me.CheckBox_PISTE_BE_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_BE_SCRATCH.Location = New System.Drawing.Point(430, 82)
        Me.CheckBox_PISTE_BE_SCRATCH.Name = "CheckBox_PISTE_BE_SCRATCH"
        Me.CheckBox_PISTE_BE_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_SCRATCH.TabIndex = 55
        Me.CheckBox_PISTE_BE_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_BE_SCRATCH
        '
        Me.CheckBox_PISTE_S_BE_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_S_BE_SCRATCH.Location = New System.Drawing.Point(415, 82)
        Me.CheckBox_PISTE_S_BE_SCRATCH.Name = "CheckBox_PISTE_S_BE_SCRATCH"
        Me.CheckBox_PISTE_S_BE_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_BE_SCRATCH.TabIndex = 54
        Me.CheckBox_PISTE_S_BE_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_POINTS
        '
        Me.CheckBox_PISTE_BE_POINTS.AutoSize = True
        Me.CheckBox_PISTE_BE_POINTS.Location = New System.Drawing.Point(388, 82)
        Me.CheckBox_PISTE_BE_POINTS.Name = "CheckBox_PISTE_BE_POINTS"
        Me.CheckBox_PISTE_BE_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_POINTS.TabIndex = 53
        Me.CheckBox_PISTE_BE_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_BE_POINTS
        '
        Me.CheckBox_PISTE_S_BE_POINTS.AutoSize = True
        Me.CheckBox_PISTE_S_BE_POINTS.Location = New System.Drawing.Point(373, 82)
        Me.CheckBox_PISTE_S_BE_POINTS.Name = "CheckBox_PISTE_S_BE_POINTS"
        Me.CheckBox_PISTE_S_BE_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_BE_POINTS.TabIndex = 52
        Me.CheckBox_PISTE_S_BE_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_BE_VITESSE
        '
        Me.CheckBox_PISTE_BE_VITESSE.AutoSize = True
        Me.CheckBox_PISTE_BE_VITESSE.Location = New System.Drawing.Point(346, 82)
        Me.CheckBox_PISTE_BE_VITESSE.Name = "CheckBox_PISTE_BE_VITESSE"
        Me.CheckBox_PISTE_BE_VITESSE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_BE_VITESSE.TabIndex = 51
        Me.CheckBox_PISTE_BE_VITESSE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_ROUTE
        '
        Me.CheckBox_ROUTE_BE_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_BE_ROUTE.Location = New System.Drawing.Point(205, 82)
        Me.CheckBox_ROUTE_BE_ROUTE.Name = "CheckBox_ROUTE_BE_ROUTE"
        Me.CheckBox_ROUTE_BE_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_ROUTE.TabIndex = 50
        Me.CheckBox_ROUTE_BE_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_S_BE_ROUTE
        '
        Me.CheckBox_ROUTE_S_BE_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_S_BE_ROUTE.Location = New System.Drawing.Point(190, 82)
        Me.CheckBox_ROUTE_S_BE_ROUTE.Name = "CheckBox_ROUTE_S_BE_ROUTE"
        Me.CheckBox_ROUTE_S_BE_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_S_BE_ROUTE.TabIndex = 49
        Me.CheckBox_ROUTE_S_BE_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_VITESSE_P
        '
        Me.CheckBox_ROUTE_BE_VITESSE_P.AutoSize = True
        Me.CheckBox_ROUTE_BE_VITESSE_P.Location = New System.Drawing.Point(163, 82)
        Me.CheckBox_ROUTE_BE_VITESSE_P.Name = "CheckBox_ROUTE_BE_VITESSE_P"
        Me.CheckBox_ROUTE_BE_VITESSE_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_VITESSE_P.TabIndex = 48
        Me.CheckBox_ROUTE_BE_VITESSE_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_VITESSE_T
        '
        Me.CheckBox_ROUTE_BE_VITESSE_T.AutoSize = True
        Me.CheckBox_ROUTE_BE_VITESSE_T.Location = New System.Drawing.Point(136, 82)
        Me.CheckBox_ROUTE_BE_VITESSE_T.Name = "CheckBox_ROUTE_BE_VITESSE_T"
        Me.CheckBox_ROUTE_BE_VITESSE_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_VITESSE_T.TabIndex = 47
        Me.CheckBox_ROUTE_BE_VITESSE_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_CYCLO_P
        '
        Me.CheckBox_ROUTE_BE_CYCLO_P.AutoSize = True
        Me.CheckBox_ROUTE_BE_CYCLO_P.Location = New System.Drawing.Point(109, 82)
        Me.CheckBox_ROUTE_BE_CYCLO_P.Name = "CheckBox_ROUTE_BE_CYCLO_P"
        Me.CheckBox_ROUTE_BE_CYCLO_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_CYCLO_P.TabIndex = 46
        Me.CheckBox_ROUTE_BE_CYCLO_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_CYCLO_T
        '
        Me.CheckBox_ROUTE_BE_CYCLO_T.AutoSize = True
        Me.CheckBox_ROUTE_BE_CYCLO_T.Location = New System.Drawing.Point(82, 82)
        Me.CheckBox_ROUTE_BE_CYCLO_T.Name = "CheckBox_ROUTE_BE_CYCLO_T"
        Me.CheckBox_ROUTE_BE_CYCLO_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_CYCLO_T.TabIndex = 45
        Me.CheckBox_ROUTE_BE_CYCLO_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_BE_JEUX
        '
        Me.CheckBox_ROUTE_BE_JEUX.AutoSize = True
        Me.CheckBox_ROUTE_BE_JEUX.Location = New System.Drawing.Point(3, 82)
        Me.CheckBox_ROUTE_BE_JEUX.Name = "CheckBox_ROUTE_BE_JEUX"
        Me.CheckBox_ROUTE_BE_JEUX.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_BE_JEUX.TabIndex = 44
        Me.CheckBox_ROUTE_BE_JEUX.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PU_ELIMINATION
        '
        Me.CheckBox_PISTE_PU_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_PU_ELIMINATION.Location = New System.Drawing.Point(472, 62)
        Me.CheckBox_PISTE_PU_ELIMINATION.Name = "CheckBox_PISTE_PU_ELIMINATION"
        Me.CheckBox_PISTE_PU_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PU_ELIMINATION.TabIndex = 43
        Me.CheckBox_PISTE_PU_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_PU_ELIMINATION
        '
        Me.CheckBox_PISTE_S_PU_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_S_PU_ELIMINATION.Location = New System.Drawing.Point(457, 62)
        Me.CheckBox_PISTE_S_PU_ELIMINATION.Name = "CheckBox_PISTE_S_PU_ELIMINATION"
        Me.CheckBox_PISTE_S_PU_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_PU_ELIMINATION.TabIndex = 42
        Me.CheckBox_PISTE_S_PU_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PU_SCRATCH
        '
        Me.CheckBox_PISTE_PU_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_PU_SCRATCH.Location = New System.Drawing.Point(430, 62)
        Me.CheckBox_PISTE_PU_SCRATCH.Name = "CheckBox_PISTE_PU_SCRATCH"
        Me.CheckBox_PISTE_PU_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PU_SCRATCH.TabIndex = 41
        Me.CheckBox_PISTE_PU_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_PU_SCRATCH
        '
        Me.CheckBox_PISTE_S_PU_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_S_PU_SCRATCH.Location = New System.Drawing.Point(415, 62)
        Me.CheckBox_PISTE_S_PU_SCRATCH.Name = "CheckBox_PISTE_S_PU_SCRATCH"
        Me.CheckBox_PISTE_S_PU_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_PU_SCRATCH.TabIndex = 40
        Me.CheckBox_PISTE_S_PU_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PU_POINTS
        '
        Me.CheckBox_PISTE_PU_POINTS.AutoSize = True
        Me.CheckBox_PISTE_PU_POINTS.Location = New System.Drawing.Point(388, 62)
        Me.CheckBox_PISTE_PU_POINTS.Name = "CheckBox_PISTE_PU_POINTS"
        Me.CheckBox_PISTE_PU_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PU_POINTS.TabIndex = 39
        Me.CheckBox_PISTE_PU_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_PU_POINTS
        '
        Me.CheckBox_PISTE_S_PU_POINTS.AutoSize = True
        Me.CheckBox_PISTE_S_PU_POINTS.Location = New System.Drawing.Point(373, 62)
        Me.CheckBox_PISTE_S_PU_POINTS.Name = "CheckBox_PISTE_S_PU_POINTS"
        Me.CheckBox_PISTE_S_PU_POINTS.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_PU_POINTS.TabIndex = 38
        Me.CheckBox_PISTE_S_PU_POINTS.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PU_VITESSE
        '
        Me.CheckBox_PISTE_PU_VITESSE.AutoSize = True
        Me.CheckBox_PISTE_PU_VITESSE.Location = New System.Drawing.Point(346, 62)
        Me.CheckBox_PISTE_PU_VITESSE.Name = "CheckBox_PISTE_PU_VITESSE"
        Me.CheckBox_PISTE_PU_VITESSE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PU_VITESSE.TabIndex = 37
        Me.CheckBox_PISTE_PU_VITESSE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PU_ROUTE
        '
        Me.CheckBox_ROUTE_PU_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_PU_ROUTE.Location = New System.Drawing.Point(205, 62)
        Me.CheckBox_ROUTE_PU_ROUTE.Name = "CheckBox_ROUTE_PU_ROUTE"
        Me.CheckBox_ROUTE_PU_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PU_ROUTE.TabIndex = 36
        Me.CheckBox_ROUTE_PU_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_S_PU_ROUTE
        '
        Me.CheckBox_ROUTE_S_PU_ROUTE.AutoSize = True
        Me.CheckBox_ROUTE_S_PU_ROUTE.Location = New System.Drawing.Point(190, 62)
        Me.CheckBox_ROUTE_S_PU_ROUTE.Name = "CheckBox_ROUTE_S_PU_ROUTE"
        Me.CheckBox_ROUTE_S_PU_ROUTE.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_S_PU_ROUTE.TabIndex = 35
        Me.CheckBox_ROUTE_S_PU_ROUTE.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PU_VITESSE_P
        '
        Me.CheckBox_ROUTE_PU_VITESSE_P.AutoSize = True
        Me.CheckBox_ROUTE_PU_VITESSE_P.Location = New System.Drawing.Point(163, 62)
        Me.CheckBox_ROUTE_PU_VITESSE_P.Name = "CheckBox_ROUTE_PU_VITESSE_P"
        Me.CheckBox_ROUTE_PU_VITESSE_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PU_VITESSE_P.TabIndex = 34
        Me.CheckBox_ROUTE_PU_VITESSE_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PU_VITESSE_T
        '
        Me.CheckBox_ROUTE_PU_VITESSE_T.AutoSize = True
        Me.CheckBox_ROUTE_PU_VITESSE_T.Location = New System.Drawing.Point(136, 62)
        Me.CheckBox_ROUTE_PU_VITESSE_T.Name = "CheckBox_ROUTE_PU_VITESSE_T"
        Me.CheckBox_ROUTE_PU_VITESSE_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PU_VITESSE_T.TabIndex = 33
        Me.CheckBox_ROUTE_PU_VITESSE_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PU_CYCLO_P
        '
        Me.CheckBox_ROUTE_PU_CYCLO_P.AutoSize = True
        Me.CheckBox_ROUTE_PU_CYCLO_P.Location = New System.Drawing.Point(109, 62)
        Me.CheckBox_ROUTE_PU_CYCLO_P.Name = "CheckBox_ROUTE_PU_CYCLO_P"
        Me.CheckBox_ROUTE_PU_CYCLO_P.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PU_CYCLO_P.TabIndex = 32
        Me.CheckBox_ROUTE_PU_CYCLO_P.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PU_CYCLO_T
        '
        Me.CheckBox_ROUTE_PU_CYCLO_T.AutoSize = True
        Me.CheckBox_ROUTE_PU_CYCLO_T.Location = New System.Drawing.Point(82, 62)
        Me.CheckBox_ROUTE_PU_CYCLO_T.Name = "CheckBox_ROUTE_PU_CYCLO_T"
        Me.CheckBox_ROUTE_PU_CYCLO_T.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PU_CYCLO_T.TabIndex = 31
        Me.CheckBox_ROUTE_PU_CYCLO_T.UseVisualStyleBackColor = True
        '
        'CheckBox_ROUTE_PU_JEUX
        '
        Me.CheckBox_ROUTE_PU_JEUX.AutoSize = True
        Me.CheckBox_ROUTE_PU_JEUX.Location = New System.Drawing.Point(3, 62)
        Me.CheckBox_ROUTE_PU_JEUX.Name = "CheckBox_ROUTE_PU_JEUX"
        Me.CheckBox_ROUTE_PU_JEUX.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_ROUTE_PU_JEUX.TabIndex = 30
        Me.CheckBox_ROUTE_PU_JEUX.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PO_ELIMINATION
        '
        Me.CheckBox_PISTE_PO_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_PO_ELIMINATION.Location = New System.Drawing.Point(472, 42)
        Me.CheckBox_PISTE_PO_ELIMINATION.Name = "CheckBox_PISTE_PO_ELIMINATION"
        Me.CheckBox_PISTE_PO_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PO_ELIMINATION.TabIndex = 29
        Me.CheckBox_PISTE_PO_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_PO_ELIMINATION
        '
        Me.CheckBox_PISTE_S_PO_ELIMINATION.AutoSize = True
        Me.CheckBox_PISTE_S_PO_ELIMINATION.Location = New System.Drawing.Point(457, 42)
        Me.CheckBox_PISTE_S_PO_ELIMINATION.Name = "CheckBox_PISTE_S_PO_ELIMINATION"
        Me.CheckBox_PISTE_S_PO_ELIMINATION.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_S_PO_ELIMINATION.TabIndex = 28
        Me.CheckBox_PISTE_S_PO_ELIMINATION.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_PO_SCRATCH
        '
        Me.CheckBox_PISTE_PO_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_PO_SCRATCH.Location = New System.Drawing.Point(430, 42)
        Me.CheckBox_PISTE_PO_SCRATCH.Name = "CheckBox_PISTE_PO_SCRATCH"
        Me.CheckBox_PISTE_PO_SCRATCH.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_PISTE_PO_SCRATCH.TabIndex = 27
        Me.CheckBox_PISTE_PO_SCRATCH.UseVisualStyleBackColor = True
        '
        'CheckBox_PISTE_S_PO_SCRATCH
        '
        Me.CheckBox_PISTE_S_PO_SCRATCH.AutoSize = True
        Me.CheckBox_PISTE_S_PO_SCRATCH.Location = New System.Drawing.Point(415, 42)
        Me.CheckBox_PISTE_S_PO_SCRATCH.Name = "CheckBox_PISTE_S_PO_SCRATCH"
    End Sub

End Class
