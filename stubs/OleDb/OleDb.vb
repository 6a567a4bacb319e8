' Stand-in for the OleDb types with the Microsoft.ACE.OLEDB.12.0 provider, which is not to be had
' here (Mono's System.Data.OleDb types throw): only the members and the statement shapes that the
' program sends, run on the real .xls/.xlsx file through NPOI. Compiled into the program, so these
' types take the place of System.Data's.
'   select * from [Sheet$] [WHERE col = 'v' or col = 'v']
'   Update [Sheet$] set col = value|?[, ...] where col = n
' HDR=Yes: row 1 gives the column names, F<n> for a column with no header text. IMEX=1: text values.
Imports System.Text.RegularExpressions
Imports NPOI.SS.UserModel

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Unlike the real OleDbException, which is sealed and has no public constructor, this stub can
    ''' be built from a message.
    ''' </summary>
    Public Class OleDbConnection
        Implements IDisposable

        Friend Fichier As String
        Friend Entete As Boolean
        Friend Texte As Boolean
        Friend Classeur As IWorkbook

        Public Sub New(ByVal connectionString As String)
            Fichier = Regex.Match(connectionString, "Data Source=([^;]+)", RegexOptions.IgnoreCase).Groups(1).Value
            Entete = Regex.IsMatch(connectionString, "HDR=Yes", RegexOptions.IgnoreCase)
            Texte = Regex.IsMatch(connectionString, "IMEX=1", RegexOptions.IgnoreCase)
        End Sub

        Public Sub Open()
            Using oFlux As New Global.System.IO.FileStream(Fichier, Global.System.IO.FileMode.Open, Global.System.IO.FileAccess.Read)
                Classeur = WorkbookFactory.Create(oFlux)
            End Using
        End Sub

        Public Sub Close()
            Classeur = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Friend Sub Enregistrer()
            Using oFlux As New Global.System.IO.FileStream(Fichier, Global.System.IO.FileMode.Create, Global.System.IO.FileAccess.Write)
                Classeur.Write(oFlux, True)
            End Using
        End Sub

        ''' <summary>The sheet of "[Name$]", and its column names.</summary>
        Friend Function Feuille(ByVal sNom As String, ByRef aColonnes As List(Of String)) As ISheet
            If Classeur Is Nothing Then Open()
            Dim oFeuille As ISheet = Classeur.GetSheet(sNom)
            If oFeuille Is Nothing Then Throw New OleDbException("'" & sNom & "$' n'est pas un nom valide.")
            aColonnes = New List(Of String)
            Dim oEntete As IRow = oFeuille.GetRow(0)
            Dim iColonnes As Integer = 0
            For Each oLigne As IRow In oFeuille
                iColonnes = Math.Max(iColonnes, oLigne.LastCellNum)
            Next
            For c As Integer = 0 To iColonnes - 1
                Dim sNomCol As String = ""
                If Entete AndAlso oEntete IsNot Nothing AndAlso oEntete.GetCell(c) IsNot Nothing Then sNomCol = oEntete.GetCell(c).ToString.Trim
                aColonnes.Add(If(sNomCol = "", "F" & (c + 1), sNomCol))
            Next
            Return oFeuille
        End Function

        ''' <summary>A cell's value: Nothing when empty, text with IMEX=1, else Double, Date or text.</summary>
        Friend Function Valeur(ByVal oCellule As ICell) As Object
            If oCellule Is Nothing Then Return Nothing
            Dim oType As CellType = oCellule.CellType
            If oType = CellType.Formula Then oType = oCellule.CachedFormulaResultType
            Dim oValeur As Object = Nothing
            Select Case oType
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(oCellule) Then
                        oValeur = oCellule.DateCellValue
                        If Texte Then oValeur = CDate(oValeur).ToString("d")
                    Else
                        oValeur = oCellule.NumericCellValue
                    End If
                Case CellType.String
                    oValeur = oCellule.StringCellValue
                Case CellType.Boolean
                    oValeur = oCellule.BooleanCellValue
            End Select
            If oValeur Is Nothing OrElse (TypeOf oValeur Is String AndAlso CStr(oValeur) = "") Then Return Nothing
            If Texte Then Return oValeur.ToString
            Return oValeur
        End Function

        ''' <summary>Does the cell hold the SQL literal ('text' or number)?</summary>
        Friend Function Egal(ByVal oCellule As ICell, ByVal sLitteral As String) As Boolean
            Dim oValeur As Object = Valeur(oCellule)
            If sLitteral.StartsWith("'") Then Return CStr(If(oValeur, "")) = sLitteral.Trim("'"c)
            Return oValeur IsNot Nothing AndAlso IsNumeric(oValeur) AndAlso CDbl(oValeur) = CDbl(sLitteral)
        End Function
    End Class

    Public Class OleDbException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private sRequete As String
        Private oConnexion As OleDbConnection

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            sRequete = selectCommandText
            oConnexion = selectConnection
        End Sub

        ''' <summary>Adds the selected rows to the DataSet's table "Table".</summary>
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Dim oRequete As Match = Regex.Match(sRequete, "^\s*select \* from \[(.+)\$\]\s*(?:where (.+?))?\s*$", RegexOptions.IgnoreCase)
            If Not oRequete.Success Then Throw New OleDbException("Requête non reconnue : " & sRequete)
            Dim aColonnes As List(Of String) = Nothing
            Dim oFeuille As ISheet = oConnexion.Feuille(oRequete.Groups(1).Value, aColonnes)
            Dim aConditions As New List(Of String())
            If oRequete.Groups(2).Success Then
                For Each sCondition As String In Regex.Split(oRequete.Groups(2).Value, "\s+or\s+", RegexOptions.IgnoreCase)
                    Dim oCondition As Match = Regex.Match(sCondition, "^\s*(\S+)\s*=\s*(.+?)\s*$")
                    aConditions.Add({oCondition.Groups(1).Value, oCondition.Groups(2).Value})
                Next
            End If

            If Not dataSet.Tables.Contains("Table") Then dataSet.Tables.Add("Table")
            Dim oTable As DataTable = dataSet.Tables("Table")
            For Each sColonne As String In aColonnes
                ' Every column here has the type Object, while the real adapter types each new
                ' column from the field type that the provider reports.
                If Not oTable.Columns.Contains(sColonne) Then oTable.Columns.Add(sColonne, GetType(Object))
            Next
            Dim iLignes As Integer = 0
            For r As Integer = If(oConnexion.Entete, 1, 0) To oFeuille.LastRowNum
                Dim oLigne As IRow = oFeuille.GetRow(r)
                If oLigne Is Nothing Then Continue For
                Dim bGarder As Boolean = aConditions.Count = 0
                For Each aCondition As String() In aConditions
                    If oConnexion.Egal(oLigne.GetCell(aColonnes.IndexOf(aCondition(0))), aCondition(1)) Then bGarder = True
                Next
                If Not bGarder Then Continue For
                Dim oNouvelle As DataRow = oTable.NewRow()
                Dim bVide As Boolean = True
                For c As Integer = 0 To aColonnes.Count - 1
                    Dim oValeur As Object = oConnexion.Valeur(oLigne.GetCell(c))
                    If oValeur IsNot Nothing Then bVide = False
                    oNouvelle(aColonnes(c)) = If(oValeur, DBNull.Value)
                Next
                If bVide Then Continue For
                oTable.Rows.Add(oNouvelle)
                iLignes += 1
            Next
            Return iLignes
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend Valeurs As New List(Of Object)

        Public Sub Clear()
            Valeurs.Clear()
        End Sub

        ''' <summary>Values fill the ? markers in the order they are added; the name is only a label.</summary>
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Valeurs.Add(value)
            Return value
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ''' <summary>Runs the Update on the matching rows and saves the file; returns the rows changed.</summary>
        Public Function ExecuteNonQuery() As Integer
            ' This runs on a connection that was never opened, because Feuille opens the workbook
            ' itself; the real OleDbCommand throws InvalidOperationException when the connection
            ' is not open.
            Dim oRequete As Match = Regex.Match(CommandText, "^\s*update \[(.+)\$\]\s+set\s+(.+?)\s+where\s+(\S+)\s*=\s*(.+?)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not oRequete.Success Then Throw New OleDbException("Requête non reconnue : " & CommandText)
            Dim aColonnes As List(Of String) = Nothing
            Dim oFeuille As ISheet = Connection.Feuille(oRequete.Groups(1).Value, aColonnes)
            Dim iParametre As Integer = 0
            Dim aValeurs As New List(Of KeyValuePair(Of Integer, Object))
            For Each sAffectation As String In oRequete.Groups(2).Value.Split(","c)
                Dim oAffectation As Match = Regex.Match(sAffectation, "^\s*(\S+)\s*=\s*(.+?)\s*$")
                Dim iColonne As Integer = aColonnes.IndexOf(oAffectation.Groups(1).Value)
                If iColonne < 0 Then Throw New OleDbException("Colonne inconnue : " & oAffectation.Groups(1).Value)
                Dim sValeur As String = oAffectation.Groups(2).Value
                Dim oValeur As Object
                If sValeur = "?" Then
                    oValeur = Parameters.Valeurs(iParametre)
                    iParametre += 1
                ElseIf sValeur.StartsWith("'") Then
                    oValeur = sValeur.Trim("'"c)
                Else
                    oValeur = CDbl(sValeur)
                End If
                aValeurs.Add(New KeyValuePair(Of Integer, Object)(iColonne, oValeur))
            Next

            Dim iCle As Integer = aColonnes.IndexOf(oRequete.Groups(3).Value)
            Dim iLignes As Integer = 0
            For r As Integer = If(Connection.Entete, 1, 0) To oFeuille.LastRowNum
                Dim oLigne As IRow = oFeuille.GetRow(r)
                If oLigne Is Nothing OrElse Not Connection.Egal(oLigne.GetCell(iCle), oRequete.Groups(4).Value) Then Continue For
                For Each kvValeur In aValeurs
                    Dim oCellule As ICell = If(oLigne.GetCell(kvValeur.Key), oLigne.CreateCell(kvValeur.Key))
                    If kvValeur.Value Is Nothing OrElse TypeOf kvValeur.Value Is DBNull OrElse CStr(kvValeur.Value) = "" Then
                        oCellule.SetBlank()
                    ElseIf TypeOf kvValeur.Value Is String Then
                        oCellule.SetCellValue(CStr(kvValeur.Value))
                    Else
                        oCellule.SetCellValue(CDbl(kvValeur.Value))
                    End If
                Next
                iLignes += 1
            Next
            Connection.Enregistrer()
            Return iLignes
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
