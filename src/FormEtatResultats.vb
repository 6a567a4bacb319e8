Imports System.Drawing.Printing
Imports System.Xml

''' <summary>
''' Builds a read-only results grid for the current event. Each category whose value in
''' dictionaryCategories1 is -1 gets one grey title row, followed by that category's runners read
''' from LstCoureurs.xml. The constructor sets the title and disables the main menu. Load fills the
''' grid and, in PRINT mode, opens the preview and queues its own Close. FormClosing re-enables the
''' menu. Printing goes page by page through PrintDocument1, whose PrintPage handler passes the
''' grid, the title and the iLigneImpression field to ImprimerPageGrille.
''' </summary>
Public Class FormEtatResultats

    ' ************************************************************
    ' * NAME : FormEtatResultats(pMode)
    ' * BUT : Etat des resultats par categorie ("DISPLAY" : fenetre
    ' *       et bouton d'impression, "PRINT" : apercu direct)
    ' ************************************************************

#Region "VARIABLES"
    ''' <summary>
    ''' Only the value PRINT is tested, so any other text behaves as DISPLAY.
    ''' </summary>
    Private locMode As String
    ''' <summary>
    ''' Kept as a field so its value survives between the successive PrintPage calls of one print
    ''' job.
    ''' </summary>
    Private iLigneImpression As Integer
#End Region

    Public Sub New(ByVal pMode As String)
        ' This call is required by the designer.
        InitializeComponent()

        locMode = pMode
        ' Titre : nom, date et lieu de l'epreuve
        LabelEtat.Text = "Etat de Résultats" & vbCrLf & FormMenuGENE.TextBoxNameEpreuve.Text & " - " & FormMenuGENE.TextBoxDateEpreuve.Text & " - " & FormMenuGENE.TextBoxLieuEpreuve.Text
        ' Le menu reste desactive tant que cette fenetre existe
        FormMenuGENE.Enabled = False
    End Sub

#Region "LOAD and CLOSING"
    Private Sub FormEtatResultats_Load(sender As Object, e As EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor
        DataGridViewReport.AllowUserToAddRows = False
        DataGridViewReport.RowTemplate.Height = 25
        DataGridViewReport.ColumnCount = 7
        Dim aColonnes() As String = {"Classement", "Dossard", "Coureur", "Club", "Licence", "Categorie", "Point"}
        For i As Integer = 0 To aColonnes.Length - 1
            DataGridViewReport.Columns(i).Name = aColonnes(i)
            DataGridViewReport.Columns(i).HeaderText = aColonnes(i).ToUpper
            ' Sorting stays off so each grey title row remains directly above its own runners.
            DataGridViewReport.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Dim xdoc As New XmlDocument
        xdoc.XmlResolver = Nothing
        xdoc.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")

        ' Par categorie utilisee : une ligne de titre, puis les coureurs par classement (non classes en dernier)
        For Each dico As KeyValuePair(Of String, Integer) In FormMenuGENE.dictionaryCategories1
            If dico.Value = -1 Then
                Dim iRow As Integer = DataGridViewReport.Rows.Add("", "", dico.Key)
                DataGridViewReport.Rows(iRow).DefaultCellStyle.BackColor = Color.LightGray
                Dim lstCoureurs = xdoc.SelectNodes("//COUREURS/" & dico.Key & "/Coureur").Cast(Of XmlNode)() _
                    .OrderBy(Function(n) If(n.Attributes("Classement").Value = "", Integer.MaxValue, CInt(n.Attributes("Classement").Value))) _
                    .ThenBy(Function(n) CInt(n.Attributes("Dossard").Value))
                For Each e1 As XmlNode In lstCoureurs
                    ' Every listed attribute must be present on each Coureur node, because a
                    ' missing one gives Nothing and the .Value access then throws.
                    DataGridViewReport.Rows.Add(e1.Attributes("Classement").Value,
                                                e1.Attributes("Dossard").Value,
                                                e1.Attributes("Nom").Value & " " & e1.Attributes("Prenom").Value,
                                                e1.Attributes("Club").Value,
                                                FormatLicence(e1.Attributes("Licence").Value),
                                                e1.Attributes("Categorie").Value,
                                                e1.Attributes("Point").Value)
                Next
            End If
        Next
        DataGridViewReport.AutoResizeColumns()
        Cursor.Current = Cursors.Default

        ' Mode PRINT : apercu direct, puis fermeture une fois le chargement fini
        If locMode = "PRINT" Then
            ApercuImpression(PrintDocument1)
            ' Close is posted to the message queue, so it runs only after this Load handler has
            ' returned.
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub

    Private Sub FormEtatResultats_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub
#End Region

#Region "IMPRESSION"
    Private Sub ButtonPrinter_Click(sender As Object, e As EventArgs) Handles ButtonPrinter.Click
        ApercuImpression(PrintDocument1)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ImprimerPageGrille(DataGridViewReport, LabelEtat.Text, LabelEtat.Font, e, iLigneImpression)
    End Sub
#End Region

End Class
