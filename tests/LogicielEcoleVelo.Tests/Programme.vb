Imports System.IO
Imports System.Runtime.InteropServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its Sub Main does (the FormMenuGENE default instance, shown) from a
''' program folder under the test output, with the INI, images and data the test gives.
''' </summary>
Public Module Programme

    Public ReadOnly Dossier As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "programme")

    ' Application.StartupPath is the folder of the command line's program: under Mono, the
    ' program folder is set as if LogicielEcoleVelo.exe had been started from it.
    <DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Public ReadOnly Property Menu As LogicielEcoleVelo.FormMenuGENE
        Get
            Return LogicielEcoleVelo.My.MyProject.Forms.FormMenuGENE
        End Get
    End Property

    Public ReadOnly Property Ini As String
        Get
            Return Path.Combine(Dossier, "INI", "Logiciel-EcoleVelo.ini")
        End Get
    End Property

    ''' <summary>A new program folder: the shipped INI with these keys ("SECTION/Key" = value), images, empty data folders.</summary>
    Public Sub Preparer(ParamArray aCles As String())
        Fermer()
        If Directory.Exists(Dossier) Then Directory.Delete(Dossier, True)
        For Each sSousDossier In {"DATA", "OUTDATA", "INDATA", "SECOURS"}
            Directory.CreateDirectory(Path.Combine(Dossier, sSousDossier))
        Next
        For Each sSousDossier In {"INI", "images"}
            Directory.CreateDirectory(Path.Combine(Dossier, sSousDossier))
            For Each sFichier In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sSousDossier))
                File.Copy(sFichier, Path.Combine(Dossier, sSousDossier, Path.GetFileName(sFichier)))
            Next
        Next
        For i As Integer = 0 To aCles.Length - 1 Step 2
            Dim aCle() As String = aCles(i).Split("/"c)
            LogicielEcoleVelo.FormMenuGENE.WritePrivateProfileString(aCle(0), aCle(1), aCles(i + 1), Ini)
        Next
        mono_runtime_set_main_args(1, {Path.Combine(Dossier, "LogicielEcoleVelo.exe")})
    End Sub

    ''' <summary>Starts the main window, as Sub Main does, and lets it handle its events.</summary>
    Public Function Demarrer(ParamArray aCles As String()) As LogicielEcoleVelo.FormMenuGENE
        If aCles.Length > 0 OrElse Not File.Exists(Ini) Then Preparer(aCles)
        Fermer()
        Menu.Show()
        Attendre()
        Return Menu
    End Function

    Public Sub Fermer()
        For Each oTimer In Minuteries
            oTimer.Dispose()
        Next
        Minuteries.Clear()
        For Each oForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            oForm.Dispose()
        Next
        LogicielEcoleVelo.My.MyProject.Forms.FormMenuGENE = Nothing
    End Sub

    Public Sub Attendre()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    Public Function LireIni(ByVal sSection As String, ByVal sCle As String) As String
        Dim sValeur As String = Space(255)
        Dim n As Integer = LogicielEcoleVelo.FormMenuGENE.GetPrivateProfileString(sSection, sCle, "", sValeur, 255, Ini)
        Return sValeur.Substring(0, n)
    End Function

End Module

''' <summary>Input files and dialog answers made by the tests.</summary>
Public Module Donnees

    Public ReadOnly EnteteCoureurs As String() = {"Dossard", "Nom", "Prénom", "Club", "Année", "Licence", "Catégorie", "Présence"}

    ''' <summary>An .xls file with one sheet per key: a header row, then the rows.</summary>
    Public Sub CreerXls(ByVal sFichier As String, ByVal dicFeuilles As Dictionary(Of String, Object()()))
        Dim oClasseur As New NPOI.HSSF.UserModel.HSSFWorkbook()
        For Each kvFeuille In dicFeuilles
            Dim oFeuille = oClasseur.CreateSheet(kvFeuille.Key)
            For r As Integer = 0 To kvFeuille.Value.Length - 1
                Dim oLigne = oFeuille.CreateRow(r)
                For c As Integer = 0 To kvFeuille.Value(r).Length - 1
                    Dim oValeur As Object = kvFeuille.Value(r)(c)
                    If TypeOf oValeur Is String Then
                        oLigne.CreateCell(c).SetCellValue(CStr(oValeur))
                    ElseIf oValeur IsNot Nothing Then
                        oLigne.CreateCell(c).SetCellValue(CDbl(oValeur))
                    End If
                Next
            Next
        Next
        Using oFlux As New IO.FileStream(sFichier, IO.FileMode.Create)
            oClasseur.Write(oFlux)
        End Using
    End Sub

    ''' <summary>INDATA\LstCoureurs.xls: POUSSINS and PUPILLES (present: 1, 2, 3 and 11), one boy and one girl of BENJAMINS-G / -F, one PRE-LICENCIES (present: 41), the other sheets empty.</summary>
    Public Sub CreerLstCoureurs()
        Dim dicFeuilles As New Dictionary(Of String, Object()())
        For Each sCategorie In {"PRE-LICENCIES", "POUSSINS", "PUPILLES", "BENJAMINS", "BENJAMINS-G", "BENJAMINS-F", "MINIMES", "MINIMES-G", "MINIMES-F"}
            dicFeuilles.Add(sCategorie, {EnteteCoureurs})
        Next
        dicFeuilles("POUSSINS") = {EnteteCoureurs,
            New Object() {1, "MARTIN", "léa", "VC Nantes", 2011, "12345678901", "PO1-F", "X"},
            New Object() {2, "DURAND", "Paul", "ES Cholet", 2010, "12345678902", "PO2", "x"},
            New Object() {3, "PETIT", "Hugo", "VC Nantes", 2011, "12345678903", "PO1", "X"},
            New Object() {4, "ABSENT", "Jean", "VC Nantes", 2010, "12345678904", "PO2", Nothing}}
        dicFeuilles("PUPILLES") = {EnteteCoureurs,
            New Object() {11, "BERNARD", "Tom", "ES Cholet", 2009, "12345678911", "PU1", "X"},
            New Object() {12, "ROUX", "Eva", "VC Nantes", 2008, "12345678912", "PU2-F", Nothing}}
        dicFeuilles("BENJAMINS-G") = {EnteteCoureurs, New Object() {23, "BLANC", "Max", "VC Nantes", 2007, "12345678923", "BE2", Nothing}}
        dicFeuilles("BENJAMINS-F") = {EnteteCoureurs, New Object() {32, "LEFEVRE", "Jade", "ES Cholet", 2007, "12345678932", "BE2-F", Nothing}}
        dicFeuilles("PRE-LICENCIES") = {EnteteCoureurs, New Object() {41, "GIRARD", "Noé", "ES Cholet", 2013, "12345678941", "PL", "X"}}
        CreerXls(IO.Path.Combine(Dossier, "INDATA", "LstCoureurs.xls"), dicFeuilles)
    End Sub

    ''' <summary>Runs the action on the first visible form of this type, from a timer, while a modal loop shows it.</summary>
    Public ReadOnly Minuteries As New List(Of Timer)

    Public Sub Quand(ByVal sType As String, ByVal oAction As Action(Of Form))
        Dim oTimer As New Timer With {.Interval = 50}
        Minuteries.Add(oTimer)
        AddHandler oTimer.Tick, Sub()
                                    Dim oForm = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = sType AndAlso f.Visible)
                                    If oForm Is Nothing Then Return
                                    oTimer.Stop()
                                    oAction(oForm)
                                End Sub
        oTimer.Start()
    End Sub

    ''' <summary>Answers the next message box with the button of that text ("Oui", "OK", ...).</summary>
    Public Sub Repondre(ParamArray aBoutons As String())
        Quand("MessageBoxForm", Sub(f) f.Controls.OfType(Of Button)().First(Function(b) aBoutons.Contains(b.Text.Replace("&", ""))).PerformClick())
    End Sub

    ''' <summary>Ticks these races ("SECTION/Key=value" sets an INI key), validates them and imports the riders of LstCoureurs.xls, as a user does.</summary>
    Public Function Importer(ParamArray aCourses As String()) As LogicielEcoleVelo.FormMenuGENE
        Dim aCles As New List(Of String)
        For Each sCourse In aCourses
            If sCourse.Contains("=") Then
                aCles.AddRange(sCourse.Split("="c))
            Else
                aCles.Add("CHECKED-" & sCourse.Split("_"c)(1) & "/" & sCourse)
                aCles.Add("True")
            End If
        Next
        Preparer(aCles.ToArray())
        CreerLstCoureurs()
        Dim oMenu = Demarrer()
        oMenu.ButtonValEpreuves.PerformClick()
        Quand("FormImportCoureurs", Sub(f) CType(f, LogicielEcoleVelo.FormImportCoureurs).ButtonImporter.PerformClick())
        oMenu.ButtonImpCoureurs.PerformClick()
        Attendre()
        Return oMenu
    End Function

    Public Function Xml(ByVal sFichier As String) As XmlDocument
        Dim oDocument As New XmlDocument
        oDocument.Load(IO.Path.Combine(Dossier, "DATA", sFichier))
        Return oDocument
    End Function

End Module

Public Module Actions

    ''' <summary>Raises a grid's CellClick on that row, as a click on one of its cells does.</summary>
    Public Sub Cliquer(ByVal oGrille As DataGridView, ByVal iLigne As Integer, Optional ByVal iColonne As Integer = 0)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(oGrille, {New DataGridViewCellEventArgs(iColonne, iLigne)})
    End Sub

    Public Function Ligne(ByVal oGrille As DataGridView, ByVal oDossard As Object) As Integer
        Return oGrille.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = CStr(oDossard)).Index
    End Function

    ''' <summary>The Présence cell of a rider in INDATA\LstCoureurs.xls.</summary>
    Public Function Presence(ByVal sFeuille As String, ByVal iDossard As Integer) As String
        Using oFlux As New IO.FileStream(IO.Path.Combine(Dossier, "INDATA", "LstCoureurs.xls"), IO.FileMode.Open, IO.FileAccess.Read)
            Dim oFeuille = New NPOI.HSSF.UserModel.HSSFWorkbook(oFlux).GetSheet(sFeuille)
            For r As Integer = 1 To oFeuille.LastRowNum
                If oFeuille.GetRow(r).GetCell(0).NumericCellValue = iDossard Then Return If(oFeuille.GetRow(r).GetCell(7)?.ToString, "")
            Next
        End Using
        Return Nothing
    End Function

End Module

Public Module Saisies

    ''' <summary>Each time a form of this type is shown (modal, one after the other), runs the next action on it.</summary>
    Public Sub AChaqueFois(ByVal sType As String, ParamArray aActions As Action(Of Form)())
        Dim iSuivante As Integer = 0
        Dim oFaite As Form = Nothing
        Dim oTimer As New Timer With {.Interval = 50}
        Minuteries.Add(oTimer)
        AddHandler oTimer.Tick, Sub()
                                    Dim oForm = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = sType AndAlso f.Visible)
                                    If oForm Is Nothing Then oFaite = Nothing : Return
                                    If oForm Is oFaite Then Return
                                    oFaite = oForm
                                    aActions(iSuivante)(oForm)
                                    If Not oForm.Visible Then oFaite = Nothing
                                    iSuivante += 1
                                    If iSuivante = aActions.Length Then oTimer.Stop()
                                End Sub
        oTimer.Start()
    End Sub

    ''' <summary>Clicks a ticked race of the grid after import, which opens its sheet; returns the sheet.</summary>
    Public Function OuvrirCourse(Of T As Form)(ByVal oCase As CheckBox) As T
        oCase.Checked = False
        Attendre()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

End Module

Public Module Impressions

    Private Function Controles(ByVal oParent As Control) As IEnumerable(Of Control)
        Return oParent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controles(c)))
    End Function

    ''' <summary>
    ''' Runs the action that opens a printout; when its print preview shows, reads the rows of the
    ''' printout's grids ("cell;cell;...") and prints its document again into a preview to count
    ''' the pages, then closes the preview.
    ''' </summary>
    Public Function Apercu(ByVal oOuvrir As Action, Optional ByRef iPages As Integer = 0) As String()
        Dim aLignes As String() = Nothing
        Dim iPagesLues As Integer = -1
        Dim oErreur As Exception = Nothing
        Quand("PrintPreviewDialog", Sub(f)
                                        Try
                                            aLignes = (From oForm In Application.OpenForms.Cast(Of Form)()
                                                       Where Not TypeOf oForm Is LogicielEcoleVelo.FormMenuGENE AndAlso Not TypeOf oForm Is PrintPreviewDialog
                                                       From oGrille In Controles(oForm).OfType(Of DataGridView)()
                                                       From oLigne In oGrille.Rows.Cast(Of DataGridViewRow)()
                                                       Select String.Join(";", oLigne.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray()
                                            Dim oDocument = CType(f, PrintPreviewDialog).Document
                                            Dim oControleur As New Drawing.Printing.PreviewPrintController()
                                            oDocument.PrintController = oControleur
                                            oDocument.Print()
                                            iPagesLues = oControleur.GetPreviewPageInfo().Length
                                        Catch ex As Exception
                                            oErreur = ex
                                        End Try
                                        f.Close()
                                    End Sub)
        oOuvrir()
        ' Under Mono a preview shown from a form's Load does not always hold the caller
        Dim dFin As Date = Now.AddSeconds(20)
        While iPagesLues = -1 AndAlso oErreur Is Nothing AndAlso Now < dFin
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Attendre()
        If oErreur IsNot Nothing Then Throw New Exception("Aperçu : " & oErreur.Message, oErreur)
        iPages = iPagesLues
        Return aLignes
    End Function

End Module
