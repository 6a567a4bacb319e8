Option Explicit On
Public Class FormPenaliteClub

    Public Sub New()
        InitializeComponent()
    End Sub

    'Paramétrage de la Page au Demarage du Formulaire
    Private Sub FormPenaliteClub_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The main menu stays disabled until this form closes and re-enables it.
        FormMenuGENE.Enabled = False

        Activate()
        CenterToScreen()
    End Sub


    Private Sub DataGridViewClub_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Lecture clubs --> 1erFichierXMl

        DataGridViewClub.ReadOnly = False 'Permet de modifier nombre de point
        DataGridViewClub.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        'Interdiction de modifier la taille des colones
        DataGridViewClub.AllowUserToResizeColumns = False
        'Interdiction de bouger les lignes
        DataGridViewClub.AllowUserToResizeRows = False
        'Interdiction d'ajouter des lignes
        DataGridViewClub.AllowUserToAddRows = False


        'Police de l'en tête du dataGridView
        DataGridViewClub.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 14, FontStyle.Bold, GraphicsUnit.Pixel)

        'Police des cellules du dataGridView
        DataGridViewClub.RowsDefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Pixel)

        'Définition du nombre de colonne
        DataGridViewClub.ColumnCount = 3

        'Création des Colonnes 
        DataGridViewClub.Columns(0).Name = "Name"
        DataGridViewClub.Columns("Name").HeaderText = "Nom Club"
        'Detection de la largeur 
        DataGridViewClub.Columns("Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        'Interdire de modifier les nom des clubs 
        DataGridViewClub.Columns("Name").ReadOnly = True


        DataGridViewClub.Columns(1).Name = "EQUIPE"
        DataGridViewClub.Columns("EQUIPE").Width = 65
        DataGridViewClub.Columns("EQUIPE").HeaderText = "Equipe"
        DataGridViewClub.Columns("EQUIPE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewClub.Columns("EQUIPE").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewClub.Columns("EQUIPE").ReadOnly = True

        DataGridViewClub.Columns(2).Name = "PointArbitre"
        DataGridViewClub.Columns("PointArbitre").Width = 150
        DataGridViewClub.Columns("PointArbitre").HeaderText = "Pénalité Arbitre"
        DataGridViewClub.Columns("PointArbitre").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewClub.Columns("PointArbitre").ReadOnly = False


        'https://msdn.microsoft.com/fr-ca/library/ms762844(v=vs.100).aspx
        'http://www.c-sharpcorner.com/Blogs/6924/work-with-system-xml-xmlnode-in-c.aspx

        'https://msdn.microsoft.com/en-us/library/system.xml.xmlnode(v=vs.71).aspx


        'Step 1: Create object of class XmlDocument
        Dim XMLDoc As New Xml.XmlDocument
        ' No external DTDs or entities are fetched while loading.
        XMLDoc.XmlResolver = Nothing
        XMLDoc.Load(FormMenuGENE.sGlobalDirectoryPathDATA + "\LstClubs.xml")


        'Step 2: Use methid XMLDoc.SelectNodes("name base node") to list node
        Dim nodes As Xml.XmlNodeList = XMLDoc.SelectNodes("//CLUBS/Club")
        Dim ligneCree As Integer
        For Each node As Xml.XmlNode In nodes
            ligneCree = DataGridViewClub.Rows.Add()
            'Step 3: Use node.attributes("Attribute Name") to access sub attribute of node
            DataGridViewClub.Rows(ligneCree).Cells("Name").Value = node.Attributes("Name").Value
            'Remplacer "COMPLET" par 5 si équipe complet sinon insérer le nombre de licencié
            If CInt(node.Attributes("EquipeComplete").Value) >= 5 Then DataGridViewClub.Rows(ligneCree).Cells("EQUIPE").Value = "COMPLET" _
            Else DataGridViewClub.Rows(ligneCree).Cells("EQUIPE").Value = node.Attributes("EquipeComplete").Value
            DataGridViewClub.Rows(ligneCree).Cells("PointArbitre").Value = node.Attributes("PointArbitre").Value
        Next

        For Each DGV In DataGridViewClub.Columns
            ' Users cannot re-sort by clicking headers, but the programmatic Sort below still
            ' applies.
            DGV.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        'Activation affichage Point 
        DataGridViewClub.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DataGridViewClub.ColumnHeadersHeight = 40


        'Trier Par ordre décroissant 
        DataGridViewClub.Sort(DataGridViewClub.Columns("EQUIPE"), System.ComponentModel.ListSortDirection.Descending)

        'Ajuster Largeur Form à la largeur des colones 
        'Definir la Largeur Habituelle des colones 
        Dim DataGridViewClubWidth As Integer = 0
        ' The Name column auto-sizes to its content, so this total depends on the longest club
        ' name.
        For i As Integer = 0 To DataGridViewClub.ColumnCount - 1
            DataGridViewClubWidth = DataGridViewClubWidth + DataGridViewClub.Columns(i).Width
        Next


        'Lancement du scrollbar
        DataGridViewClub.ScrollBars = ScrollBars.Vertical
        'http://stackoverflow.com/questions/17970577/how-to-remove-scrollbar-until-it-reaches-the-max-height

        'Creation de la variable VScrollBar
        Dim vScrollBarCounte = DataGridViewClub.Controls _
        .OfType(Of VScrollBar)() _
        .SingleOrDefault()

        'DataGridViewClub.Controls.OfType(Of VScrollBar)() :  Filtre tous les ScrollBars du DataGridView
        'Vertical SingleOrDefault() : Verficie qu'il y a bien un seul Vertical ScrollBar

        If vScrollBarCounte.Visible Then
            ' When the vertical bar is shown, 16 more pixels are added than without it. Example:
            ' widths 200+65+150=415 give a grid of 434 and a form of 454.
            Me.Width = DataGridViewClubWidth + 19 + 20
            DataGridViewClub.Width = DataGridViewClubWidth + 19
        Else
            Me.Width = DataGridViewClubWidth + 3 + 20
            DataGridViewClub.Width = DataGridViewClubWidth + 3
        End If

        CenterToScreen()

    End Sub

    Private Sub FormPenaliteClub_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim XmlDoc As New Xml.XmlDocument
        XmlDoc.XmlResolver = Nothing
        Dim PathXml As String = FormMenuGENE.sGlobalDirectoryPathDATA + "\LstClubs.xml"
        ' The file is re-read at closing, so only the PointArbitre attributes are overwritten and
        ' every other attribute keeps its value on disk.
        XmlDoc.Load(PathXml)
        For i As Integer = 0 To DataGridViewClub.RowCount - 1
            ' Rows are matched by club name rather than by index, because the grid was sorted
            ' after loading and no longer follows the file order. Duplicate names all resolve to
            ' the first matching node.
            Dim NodeXML As Xml.XmlNode = XmlDoc.SelectSingleNode("//CLUBS/Club[@Name=" & ChaineXPath(CStr(DataGridViewClub.Rows(i).Cells(0).Value)) & "]")
            NodeXML.Attributes("PointArbitre").Value = Convert.ToString(DataGridViewClub.Rows(i).Cells(2).Value)
        Next
        XmlDoc.Save(PathXml)

        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub

    'Construit un littéral XPath valide même si le nom contient une apostrophe
    Private Function ChaineXPath(ByVal valeur As String) As String
        If valeur Is Nothing Then valeur = ""
        If Not valeur.Contains("'") Then Return "'" & valeur & "'"
        ' An apostrophe cannot sit inside a quoted XPath literal, so the name is split around it,
        ' e.g. L'Etoile becomes concat('L', "'", 'Etoile').
        Return "concat('" & valeur.Replace("'", "', ""'"", '") & "')"
    End Function
End Class
