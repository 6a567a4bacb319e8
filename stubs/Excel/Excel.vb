' Stand-in for Microsoft Excel (Microsoft.Office.Interop.Excel), which is not to be had here:
' only the types and members that ModuleGeneFichiers and Module_MenuGENE call. It works on the
' real files through NPOI (.xls/.xlt and .xlsx/.xlsm) and writes PDF through LibreOffice.
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlCellType
        xlCellTypeLastCell = 11
    End Enum

    Public Enum XlDirection
        xlToLeft = -4159
    End Enum

    Public Enum XlFixedFormatType
        xlTypePDF = 0
    End Enum

    Public Enum XlFixedFormatQuality
        xlQualityStandard = 0
    End Enum

    Public Class Application
        ''' <summary>
        ''' Only stored: nothing in this stub reads it, while in Excel setting it to False stops
        ''' event macros from running.
        ''' </summary>
        Public Property EnableEvents As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks
        ''' <summary>The main window's handle: 0, as the stand-in runs in this process and opens no window.</summary>
        Public ReadOnly Property Hwnd As Integer = 0

        ''' <summary>
        ''' Empty body: unlike Excel, where Quit ends the Excel process, this does nothing.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Open(ByVal Filename As String) As Workbook
            Using oFlux As New System.IO.FileStream(Filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Return New Workbook(WorkbookFactory.Create(oFlux), Filename)
            End Using
        End Function

        ''' <summary>A new workbook from a template, with no file name yet.</summary>
        Public Function Add(ByVal Template As Object) As Workbook
            Return New Workbook(Open(CStr(Template)).Classeur, Nothing)
        End Function
    End Class

    Public Class Workbook
        Friend Classeur As IWorkbook
        Private sFichier As String
        Public Property Saved As Boolean
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(ByVal oClasseur As IWorkbook, ByVal sNom As String)
            Classeur = oClasseur
            sFichier = sNom
            Worksheets = New Sheets(Me)
        End Sub

        Public Sub Save()
            SaveAs(sFichier)
        End Sub

        ''' <summary>Writes the file in the format of its extension (.xls/.xlt or .xlsx/.xlsm).</summary>
        Public Sub SaveAs(ByVal Filename As String)
            Dim sExtension As String = System.IO.Path.GetExtension(Filename).ToLower
            Dim bXlsx As Boolean = sExtension <> ".xls" AndAlso sExtension <> ".xlt"
            If bXlsx <> (TypeOf Classeur Is NPOI.XSSF.UserModel.XSSFWorkbook) Then
                Classeur = Copie(Classeur, If(bXlsx, CType(New NPOI.XSSF.UserModel.XSSFWorkbook(), IWorkbook), New NPOI.HSSF.UserModel.HSSFWorkbook()))
            End If
            Using oFlux As New System.IO.FileStream(Filename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                Classeur.Write(oFlux, True)
            End Using
            sFichier = Filename
            Saved = True
        End Sub

        ''' <summary>
        ''' With SaveChanges omitted this closes without saving and without asking, unlike Excel,
        ''' which prompts when there are unsaved changes and alerts are on.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            Classeur.Close()
        End Sub

        ''' <summary>PDF of every sheet, converted by LibreOffice from a copy of the workbook.</summary>
        Public Sub ExportAsFixedFormat(ByVal Type As XlFixedFormatType, ByVal Filename As String, Optional ByVal Quality As Object = Nothing)
            ' Type and Quality are ignored: the output is always a PDF made by running soffice on
            ' a temporary .xlsx copy.
            Dim sDossier As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
            System.IO.Directory.CreateDirectory(sDossier)
            Dim sCopie As String = System.IO.Path.Combine(sDossier, System.IO.Path.GetFileNameWithoutExtension(Filename) & ".xlsx")
            Dim sGarde As String = sFichier
            SaveAs(sCopie)
            sFichier = sGarde
            Dim oProcessus = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo("soffice", "--headless --convert-to pdf --outdir """ & sDossier & """ """ & sCopie & """") With {.UseShellExecute = False, .CreateNoWindow = True})
            oProcessus.WaitForExit()
            System.IO.File.Copy(System.IO.Path.ChangeExtension(sCopie, ".pdf"), Filename, True)
            System.IO.Directory.Delete(sDossier, True)
        End Sub

        ' Copie valeurs, largeurs, hauteurs et styles simples d'un format de classeur a l'autre
        Private Shared Function Copie(ByVal oSource As IWorkbook, ByVal oCible As IWorkbook) As IWorkbook
            Dim dicStyles As New Dictionary(Of Short, ICellStyle)
            For iFeuille As Integer = 0 To oSource.NumberOfSheets - 1
                Dim oFeuille As ISheet = oSource.GetSheetAt(iFeuille)
                Dim oNouvelle As ISheet = oCible.CreateSheet(oFeuille.SheetName)
                Dim iMaxCol As Integer = 0
                For Each oLigne As IRow In oFeuille
                    Dim oNouvLigne As IRow = oNouvelle.CreateRow(oLigne.RowNum)
                    oNouvLigne.Height = oLigne.Height
                    iMaxCol = Math.Max(iMaxCol, oLigne.LastCellNum)
                    For Each oCellule As ICell In oLigne.Cells
                        Dim oNouvCellule As ICell = oNouvLigne.CreateCell(oCellule.ColumnIndex)
                        Range.Ecrire(oNouvCellule, Range.Lire(oCellule))
                        If Not dicStyles.ContainsKey(oCellule.CellStyle.Index) Then
                            Dim oStyle As ICellStyle = oCible.CreateCellStyle()
                            oStyle.Alignment = oCellule.CellStyle.Alignment
                            oStyle.FillPattern = oCellule.CellStyle.FillPattern
                            oStyle.FillForegroundColor = oCellule.CellStyle.FillForegroundColor
                            Dim oPolice As IFont = oCible.CreateFont()
                            oPolice.IsBold = oCellule.CellStyle.GetFont(oSource).IsBold
                            oStyle.SetFont(oPolice)
                            dicStyles.Add(oCellule.CellStyle.Index, oStyle)
                        End If
                        oNouvCellule.CellStyle = dicStyles(oCellule.CellStyle.Index)
                    Next
                Next
                For iCol As Integer = 0 To iMaxCol
                    oNouvelle.SetColumnWidth(iCol, oFeuille.GetColumnWidth(iCol))
                Next
                oNouvelle.FitToPage = oFeuille.FitToPage
                oNouvelle.PrintSetup.Landscape = oFeuille.PrintSetup.Landscape
                oNouvelle.PrintSetup.FitWidth = oFeuille.PrintSetup.FitWidth
                oNouvelle.PrintSetup.FitHeight = oFeuille.PrintSetup.FitHeight
            Next
            Return oCible
        End Function
    End Class

    Public Class Sheets
        Private oClasseur As Workbook

        Friend Sub New(ByVal oWorkbook As Workbook)
            oClasseur = oWorkbook
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                ' Looks sheets up by name only, so a number such as 1 searches for a sheet named
                ' "1", while Excel treats a number as the sheet's position.
                Dim oFeuille As ISheet = oClasseur.Classeur.GetSheet(CStr(Index))
                If oFeuille Is Nothing Then Throw New ArgumentException("Feuille introuvable : " & CStr(Index))
                Return New Worksheet(oClasseur, oFeuille)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend Classeur As Workbook
        Friend Feuille As ISheet

        Friend Sub New(ByVal oWorkbook As Workbook, ByVal oFeuille As ISheet)
            Classeur = oWorkbook
            Feuille = oFeuille
        End Sub

        Public Sub Unprotect(Optional ByVal Password As Object = Nothing)
            ' Only protected .xlsx sheets have their password checked: a protected .xls sheet is
            ' unprotected with any password, whereas Excel raises an error on a wrong one.
            If Feuille.Protect AndAlso TypeOf Feuille Is NPOI.XSSF.UserModel.XSSFSheet AndAlso
               Not CType(Feuille, NPOI.XSSF.UserModel.XSSFSheet).ValidateSheetPassword(CStr(Password)) Then
                Throw New System.Runtime.InteropServices.COMException("Mot de passe incorrect")
            End If
            Feuille.ProtectSheet(Nothing)
        End Sub

        ''' <summary>Removes the sheet from its workbook.</summary>
        Public Sub Delete()
            Classeur.Classeur.RemoveSheetAt(Classeur.Classeur.GetSheetIndex(Feuille))
        End Sub

        ''' <summary>"A5", "A5:AQ250".</summary>
        Public Function Range(ByVal Cell1 As Object) As Range
            Dim oZone As CellRangeAddress = CellRangeAddress.ValueOf(CStr(Cell1))
            Return New Range(Me, oZone.FirstRow + 1, oZone.FirstColumn + 1, oZone.LastRow + 1, oZone.LastColumn + 1)
        End Function

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, Excel.Range.MaxLignes, Excel.Range.MaxColonnes)
            End Get
        End Property

        ''' <summary>"J:O", "D:D".</summary>
        Public Function Columns(ByVal Index As Object) As Range
            Dim aCol() As String = CStr(Index).Split(":"c)
            Return New Range(Me, 1, CellReference.ConvertColStringToIndex(aCol(0)) + 1, Excel.Range.MaxLignes, CellReference.ConvertColStringToIndex(aCol(aCol.Length - 1)) + 1)
        End Function

        Public Function Rows(ByVal Index As Object) As Range
            Return New Range(Me, CInt(Index), 1, CInt(Index), Excel.Range.MaxColonnes)
        End Function
    End Class

    Public Class Interior
        Private oZone As Range

        Friend Sub New(ByVal oRange As Range)
            oZone = oRange
        End Sub

        ''' <summary>Excel palette index: NPOI's indexed colours are the same palette, 8 further on.</summary>
        Public Property ColorIndex As Object
            Get
                Return oZone.Style(Function(s) s.FillForegroundColor - 7)
            End Get
            Set(ByVal value As Object)
                oZone.Styler(Sub(s)
                                 s.FillForegroundColor = CShort(value) + 7
                                 s.FillPattern = FillPattern.SolidForeground
                             End Sub)
            End Set
        End Property
    End Class

    ''' <summary>A block of cells, rows and columns from 1 as in Excel.</summary>
    Public Class Range
        Implements IEnumerable

        Friend Const MaxLignes As Integer = 1048576
        Friend Const MaxColonnes As Integer = 16384
        Private oFeuille As Worksheet
        Private r1, c1, r2, c2 As Integer

        Friend Sub New(ByVal oWorksheet As Worksheet, ByVal iLigne1 As Integer, ByVal iCol1 As Integer, ByVal iLigne2 As Integer, ByVal iCol2 As Integer)
            oFeuille = oWorksheet
            r1 = iLigne1 : c1 = iCol1 : r2 = iLigne2 : c2 = iCol2
        End Sub

        Private ReadOnly Property Feuille As ISheet
            Get
                Return oFeuille.Feuille
            End Get
        End Property

        ''' <summary>Cells(r, c), counted from the range's top left cell.</summary>
        Default Public ReadOnly Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Range
            Get
                ' With ColumnIndex omitted, the single index moves down the first column. Excel
                ' instead counts across each row and then down: in a 3-column range, Item(4) is
                ' row 2, column 1 in Excel, but row 4, column 1 here.
                Dim r As Integer = r1 + CInt(RowIndex) - 1
                Dim c As Integer = c1 + If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex)) - 1
                Return New Range(oFeuille, r, c, r, c)
            End Get
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return r1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return c1
            End Get
        End Property

        ''' <summary>"$F$1" for one cell.</summary>
        Public ReadOnly Property Address As String
            Get
                Return New CellReference(r1 - 1, c1 - 1, True, True).FormatAsString()
            End Get
        End Property

        ''' <summary>The top left cell: Nothing when empty, Double for numbers, the cached result of a formula.</summary>
        Public Property Value As Object
            Get
                Dim oLigne As IRow = Feuille.GetRow(r1 - 1)
                If oLigne Is Nothing Then Return Nothing
                Return Lire(oLigne.GetCell(c1 - 1))
            End Get
            Set(ByVal value As Object)
                For r As Integer = r1 To r2
                    For c As Integer = c1 To c2
                        Ecrire(Cellule(r, c), value)
                    Next
                Next
            End Set
        End Property

        Friend Shared Function Lire(ByVal oCellule As ICell) As Object
            If oCellule Is Nothing Then Return Nothing
            Dim oType As CellType = oCellule.CellType
            If oType = CellType.Formula Then oType = oCellule.CachedFormulaResultType
            Select Case oType
                Case CellType.Numeric
                    Return oCellule.NumericCellValue
                Case CellType.String
                    If oCellule.StringCellValue = "" Then Return Nothing
                    Return oCellule.StringCellValue
                Case CellType.Boolean
                    Return oCellule.BooleanCellValue
            End Select
            Return Nothing
        End Function

        ''' <summary>Numbers, and text that reads as a number, are stored as numbers, as Excel does.</summary>
        Friend Shared Sub Ecrire(ByVal oCellule As ICell, ByVal value As Object)
            Dim dNombre As Double
            If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                oCellule.SetBlank()
            ElseIf TypeOf value Is Boolean Then
                oCellule.SetCellValue(CBool(value))
            ElseIf Not TypeOf value Is String Then
                oCellule.SetCellValue(CDbl(value))
            ElseIf Double.TryParse(CStr(value), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.CurrentCulture, dNombre) Then
                oCellule.SetCellValue(dNombre)
            Else
                oCellule.SetCellValue(CStr(value))
            End If
        End Sub

        Private Function Cellule(ByVal r As Integer, ByVal c As Integer) As ICell
            Dim oLigne As IRow = If(Feuille.GetRow(r - 1), Feuille.CreateRow(r - 1))
            Return If(oLigne.GetCell(c - 1), oLigne.CreateCell(c - 1))
        End Function

        ''' <summary>Whole columns move the columns on their right to the left; anything else moves
        ''' the cells below it up.</summary>
        Public Sub Delete(Optional ByVal Shift As Object = Nothing)
            ' Shift is ignored: whole columns always move left and anything else always moves up.
            ' Excel follows Shift when it is given.
            Dim iLargeur As Integer = c2 - c1 + 1
            Dim iHauteur As Integer = r2 - r1 + 1
            Dim iDerniere As Integer = Feuille.LastRowNum + 1
            If r1 = 1 And r2 = MaxLignes Then
                Dim iDerniereCol As Integer = 0
                For Each oLigne As IRow In Feuille
                    iDerniereCol = Math.Max(iDerniereCol, oLigne.LastCellNum)
                Next
                For Each oLigne As IRow In Feuille
                    For c As Integer = c1 To iDerniereCol
                        Deplacer(oLigne, c + iLargeur, oLigne, c)
                    Next
                Next
                For c As Integer = c1 To iDerniereCol
                    Feuille.SetColumnWidth(c - 1, Feuille.GetColumnWidth(c + iLargeur - 1))
                Next
            Else
                For r As Integer = r1 To iDerniere
                    Dim oCible As IRow = If(Feuille.GetRow(r - 1), Feuille.CreateRow(r - 1))
                    Dim oSource As IRow = Feuille.GetRow(r + iHauteur - 1)
                    For c As Integer = c1 To Math.Min(c2, Math.Max(oCible.LastCellNum, If(oSource Is Nothing, 0, oSource.LastCellNum)))
                        Deplacer(oSource, c, oCible, c)
                    Next
                    If c1 = 1 And c2 = MaxColonnes Then oCible.Height = If(oSource Is Nothing, Feuille.DefaultRowHeight, oSource.Height)
                Next
            End If
        End Sub

        ' La cellule (oSource, cSource) remplace (oCible, cCible), et disparait
        Private Sub Deplacer(ByVal oSource As IRow, ByVal cSource As Integer, ByVal oCible As IRow, ByVal cCible As Integer)
            Dim oCellule As ICell = If(oSource Is Nothing, Nothing, oSource.GetCell(cSource - 1))
            Dim oAncienne As ICell = oCible.GetCell(cCible - 1)
            If oAncienne IsNot Nothing Then oCible.RemoveCell(oAncienne)
            If oCellule Is Nothing Then Return
            Dim oNouvelle As ICell = oCible.CreateCell(cCible - 1)
            oNouvelle.CellStyle = oCellule.CellStyle
            Ecrire(oNouvelle, Lire(oCellule))
            oSource.RemoveCell(oCellule)
        End Sub

        ''' <summary>From an empty cell, the first filled cell on its left (column 1 if none).</summary>
        Public Function [End](ByVal Direction As XlDirection) As Range
            ' Direction is ignored and the scan always goes left, stopping at the first filled
            ' cell. Excel's End also stops at the edge of a filled block when starting inside one.
            Dim oLigne As IRow = Feuille.GetRow(r1 - 1)
            Dim c As Integer = c1 - 1
            While c > 1 AndAlso (oLigne Is Nothing OrElse Lire(oLigne.GetCell(c - 1)) Is Nothing)
                c -= 1
            End While
            Return New Range(oFeuille, r1, c, r1, c)
        End Function

        ''' <summary>The last used cell of the sheet.</summary>
        Public Function SpecialCells(ByVal Type As XlCellType, Optional ByVal Value As Object = Nothing) As Range
            ' Type and Value are ignored: this always returns the last used cell, whatever type is
            ' asked for.
            Dim iDerniereCol As Integer = 1
            For Each oLigne As IRow In Feuille
                iDerniereCol = Math.Max(iDerniereCol, oLigne.LastCellNum)
            Next
            Return New Range(oFeuille, Feuille.LastRowNum + 1, iDerniereCol, Feuille.LastRowNum + 1, iDerniereCol)
        End Function

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(oFeuille, 1, c1, MaxLignes, c2)
            End Get
        End Property

        ''' <summary>At least the width of the column's longest text (NPOI measures less under Mono).</summary>
        Public Sub AutoFit()
            Dim oFormat As New DataFormatter()
            For c As Integer = c1 To c2
                Feuille.AutoSizeColumn(c - 1)
                Dim iLongueur As Integer = 0
                For Each oLigne As IRow In Feuille
                    Dim oCellule As ICell = oLigne.GetCell(c - 1)
                    If oCellule IsNot Nothing Then iLongueur = Math.Max(iLongueur, oFormat.FormatCellValue(oCellule).Length)
                Next
                Feuille.SetColumnWidth(c - 1, Math.Max(Feuille.GetColumnWidth(c - 1), Math.Min(255, iLongueur + 2) * 256))
            Next
        End Sub

        ''' <summary>In characters, as Excel gives it.</summary>
        Public Property ColumnWidth As Double
            Get
                Return Feuille.GetColumnWidth(c1 - 1) / 256.0
            End Get
            Set(ByVal value As Double)
                For c As Integer = c1 To c2
                    Feuille.SetColumnWidth(c - 1, CInt(value * 256))
                Next
            End Set
        End Property

        ''' <summary>In points.</summary>
        Public Property RowHeight As Double
            Get
                Dim oLigne As IRow = Feuille.GetRow(r1 - 1)
                Return If(oLigne Is Nothing, Feuille.DefaultRowHeightInPoints, oLigne.HeightInPoints)
            End Get
            Set(ByVal value As Double)
                For r As Integer = r1 To r2
                    Dim oLigne As IRow = If(Feuille.GetRow(r - 1), Feuille.CreateRow(r - 1))
                    oLigne.HeightInPoints = CSng(value)
                Next
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        ''' <summary>NPOI's alignment codes, which are Excel's file codes (2 center, 3 right).</summary>
        Public Property HorizontalAlignment As Object
            Get
                ' Reads and writes NPOI's codes, not Excel's constants xlCenter (-4108) and
                ' xlRight (-4152). Excel also returns Null for a range with mixed alignments,
                ' where this returns the top left cell's alignment.
                Return Style(Function(s) CInt(s.Alignment))
            End Get
            Set(ByVal value As Object)
                Styler(Sub(s) s.Alignment = CType(CInt(value), NPOI.SS.UserModel.HorizontalAlignment))
            End Set
        End Property

        Friend Function Style(ByVal fLire As Func(Of ICellStyle, Object)) As Object
            Return fLire(Cellule(r1, c1).CellStyle)
        End Function

        ' Chaque cellule recoit une copie de son style, modifiee
        Friend Sub Styler(ByVal fChanger As Action(Of ICellStyle))
            Dim oClasseur As IWorkbook = Feuille.Workbook
            ' Stops at the sheet's last used row, so cells below it keep their style, whereas
            ' Excel formats the whole range.
            For r As Integer = r1 To Math.Min(r2, Feuille.LastRowNum + 1)
                For c As Integer = c1 To c2
                    Dim oCellule As ICell = Cellule(r, c)
                    Dim oStyle As ICellStyle = oClasseur.CreateCellStyle()
                    oStyle.CloneStyleFrom(oCellule.CellStyle)
                    fChanger(oStyle)
                    oCellule.CellStyle = oStyle
                Next
            Next
        End Sub

        ''' <summary>For Each over a range of columns gives each column.</summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim lstColonnes As New List(Of Range)
            For c As Integer = c1 To c2
                lstColonnes.Add(New Range(oFeuille, r1, c, r2, c))
            Next
            Return lstColonnes.GetEnumerator()
        End Function
    End Class

End Namespace
