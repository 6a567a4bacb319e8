Imports System.Drawing.Printing
Imports System.Xml

''' <summary>
''' Builds a per-club count table from LstClubs.xml, with a grey totals row at the bottom. Column 0
''' holds the club name, then one column for each category whose dictionaryCategories1 value is -1,
''' then a final TOTAL column. Each category column's Name is the category abbreviation, and that
''' Name is read back as the club attribute that holds the count. The title adds the number of
''' Coureur nodes in LstCoureurs.xml. Load fills the table, PRINT mode previews and queues Close,
''' and FormClosing re-enables the menu that the constructor disabled.
''' </summary>
Public Class FormFicheSecurite

    ' ************************************************************
    ' * NAME : FormFicheSecurite(pMode)
    ' * BUT : Coureurs presents par club et categorie ("DISPLAY" :
    ' *       fenetre et bouton d'impression, "PRINT" : apercu direct)
    ' ************************************************************

#Region "VARIABLES"
    Private locMode As String
    Private iLigneImpression As Integer
#End Region

    Public Sub New(ByVal pMode As String)
        ' This call is required by the designer.
        InitializeComponent()

        locMode = pMode
        ' Le menu reste desactive tant que cette fenetre existe
        FormMenuGENE.Enabled = False
    End Sub

#Region "LOAD and CLOSING"
    Private Sub FormFicheSecurite_Load(sender As Object, e As EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor
        DataGridViewReport.AllowUserToAddRows = False
        DataGridViewReport.RowTemplate.Height = 25
        DataGridViewReport.ColumnCount = 1
        DataGridViewReport.Columns(0).Name = "Name"
        DataGridViewReport.Columns(0).HeaderText = "CLUB"

        ' Une colonne par categorie utilisee : attribut du club (PO, BE-G, ...) dans LstClubs.xml
        For Each dico As KeyValuePair(Of String, Integer) In FormMenuGENE.dictionaryCategories1
            If dico.Value = -1 Then
                ' Name takes the abbreviation from dictionaryCategories2, such as PO, and the
                ' header shows the full category key. The attribute lookup below depends on this
                ' Name.
                DataGridViewReport.Columns.Add(FormMenuGENE.dictionaryCategories2(dico.Key), dico.Key)
            End If
        Next
        DataGridViewReport.Columns.Add("Total", "TOTAL")
        For Each oColonne As DataGridViewColumn In DataGridViewReport.Columns
            oColonne.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Dim xDom As New XmlDocument
        xDom.XmlResolver = Nothing
        xDom.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstClubs.xml")
        ' One slot per column, with index 0 unused. Example: two categories give ColumnCount 4, so
        ' slots 1 and 2 hold the category totals and slot 3 holds the grand total.
        Dim aTotal(DataGridViewReport.ColumnCount - 1) As Integer
        For Each xNode As XmlNode In xDom.SelectNodes("//CLUBS/Club")
            Dim iRow As Integer = DataGridViewReport.Rows.Add(xNode.Attributes("Name").Value)
            ' Skips the club name column and the TOTAL column.
            For i As Integer = 1 To DataGridViewReport.ColumnCount - 2
                Dim iNombre As Integer = 0
                ' A club without the attribute counts as 0, and a non-numeric value makes CInt
                ' throw.
                If xNode.Attributes(DataGridViewReport.Columns(i).Name) IsNot Nothing Then iNombre = CInt(xNode.Attributes(DataGridViewReport.Columns(i).Name).Value)
                DataGridViewReport.Rows(iRow).Cells(i).Value = iNombre
                aTotal(i) += iNombre
                aTotal(DataGridViewReport.ColumnCount - 1) += iNombre
                ' The Total cell starts as Nothing, which CInt turns into 0. Example: PO=3 and
                ' PU=2 give a row total of 5.
                DataGridViewReport.Rows(iRow).Cells("Total").Value = CInt(DataGridViewReport.Rows(iRow).Cells("Total").Value) + iNombre
            Next
        Next

        ' Ligne des totaux
        Dim iRowTotal As Integer = DataGridViewReport.Rows.Add("TOTAL")
        ' Runs up to the last column so the grand total is written too.
        For i As Integer = 1 To DataGridViewReport.ColumnCount - 1
            DataGridViewReport.Rows(iRowTotal).Cells(i).Value = aTotal(i)
        Next
        DataGridViewReport.Rows(iRowTotal).DefaultCellStyle.BackColor = Color.LightGray

        ' Titre : nom, date et lieu de l'epreuve, et nombre de coureurs presents
        Dim xCoureurs As New XmlDocument
        xCoureurs.XmlResolver = Nothing
        xCoureurs.Load(FormMenuGENE.sGlobalDirectoryPathDATA & "\LstCoureurs.xml")
        ' The count covers Coureur nodes under every child of COUREURS, not only the categories
        ' shown as columns.
        LabelEtat.Text = "Fiche de Sécurité" & vbCrLf & FormMenuGENE.TextBoxNameEpreuve.Text & " - " & FormMenuGENE.TextBoxDateEpreuve.Text & " - " & FormMenuGENE.TextBoxLieuEpreuve.Text &
                         vbCrLf & "Nombre total de coureurs : " & xCoureurs.SelectNodes("//COUREURS/*/Coureur").Count

        DataGridViewReport.AutoResizeColumns()
        Cursor.Current = Cursors.Default

        ' Mode PRINT : apercu direct, puis fermeture une fois le chargement fini
        If locMode = "PRINT" Then
            ApercuImpression(PrintDocument1)
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub

    Private Sub FormFicheSecurite_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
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
