''' <summary>
''' Loads the riders of each enabled category into one grid per tab, then, on import, marks them
''' present and hands off to Import_Coureurs. The constructor's origin string picks the source.
''' "EXCEL" takes the rows already marked present in LstCoureurs.xls. "INTERNET" matches each rider
''' of the LstInternet.xls export against LstCoureurs.xls by licence. Both the load and the import
''' walk FormMenuGENE.dictionaryCategories1 in the same way, keeping only keys whose value is -1, so
''' each grid lines up with a same-named sheet. The menu form stays disabled from load until this
''' form closes.
''' </summary>
Public Class FormImportCoureurs
    ''' <summary>
    ''' Set only by the one-argument constructor and compared with "EXCEL" and "INTERNET"; with the
    ''' parameterless constructor it stays Nothing, so neither branch runs and the grids stay empty.
    ''' </summary>
    Dim locOrigine As String
    ''' <summary>
    ''' These eight grids are built at load by Clone from DataGridViewPL and placed on TabPage2 to
    ''' TabPage9; every later step looks up the "Dossard" column by name on them.
    ''' </summary>
    Dim DataGridViewPO As DataGridView
    Dim DataGridViewPU As DataGridView
    Dim DataGridViewBE As DataGridView
    Dim DataGridViewBEG As DataGridView
    Dim DataGridViewBEF As DataGridView
    Dim DataGridViewMI As DataGridView
    Dim DataGridViewMIG As DataGridView
    Dim DataGridViewMIF As DataGridView


    Public Sub New()

        InitializeComponent()


    End Sub
    ''' <summary>
    ''' The argument is only read, never written back, despite ByRef.
    ''' </summary>
    Public Sub New(ByRef pVariable1 As String)
        InitializeComponent()
        locOrigine = pVariable1
    End Sub

    Private Sub FormImportCoureurs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Re-enabled in FormClosing, which also runs when ButtonImporter_Click ends with Me.Close.
        FormMenuGENE.Enabled = False
        Me.Activate()
        Me.CenterToScreen()
    End Sub


    Private Sub FormImportCoureurs_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        FormMenuGENE.Enabled = True
        FormMenuGENE.Activate()
    End Sub

    Private Sub TabControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dgwCoureur As DataGridView
        ' Every running Excel process is forcibly ended, and the thread then waits two seconds
        ' before any workbook is opened through OLE DB.
        Shell("taskkill /F /IM Excel.exe")
        Threading.Thread.Sleep(2000)


        'Creeation des DataGridViews
        DataGridViewPO = Clone(DataGridViewPL, True)
        ' Each clone gets its own name and is made visible before being added to its tab.
        DataGridViewPO.Name = "DataGridViewPO"
        DataGridViewPO.Visible = True
        TabPage2.Controls.Add(DataGridViewPO)

        DataGridViewPU = Clone(DataGridViewPL, True)
        DataGridViewPU.Name = "DataGridViewPU"
        DataGridViewPU.Visible = True
        TabPage3.Controls.Add(DataGridViewPU)

        DataGridViewBE = Clone(DataGridViewPL, True)
        DataGridViewBE.Name = "DataGridViewBE"
        DataGridViewBE.Visible = True
        TabPage4.Controls.Add(DataGridViewBE)

        DataGridViewBEG = Clone(DataGridViewPL, True)
        DataGridViewBEG.Name = "DataGridViewBEG"
        DataGridViewBEG.Visible = True
        TabPage5.Controls.Add(DataGridViewBEG)


        DataGridViewBEF = Clone(DataGridViewPL, True)
        DataGridViewBEF.Name = "DataGridViewBEF"
        DataGridViewBEF.Visible = True
        TabPage6.Controls.Add(DataGridViewBEF)


        DataGridViewMI = Clone(DataGridViewPL, True)
        DataGridViewMI.Name = "DataGridViewMI"
        DataGridViewMI.Visible = True
        TabPage7.Controls.Add(DataGridViewMI)


        DataGridViewMIG = Clone(DataGridViewPL, True)
        DataGridViewMIG.Name = "DataGridViewMIG"
        DataGridViewMIG.Visible = True
        TabPage8.Controls.Add(DataGridViewMIG)


        DataGridViewMIF = Clone(DataGridViewPL, True)
        DataGridViewMIF.Name = "DataGridViewMIF"
        DataGridViewMIF.Visible = True
        TabPage9.Controls.Add(DataGridViewMIF)

        Dim dataSetEXCEL As New DataSet
        Dim dataSetINTER As New DataSet
        ' The export's Feuil1 sheet is read once into dataSetINTER and reused for every category
        ' below; HDR=Yes takes the first row as headers, and IMEX=1 reads mixed columns as text.
        If locOrigine = "INTERNET" Then
            Using conExcelInternet As New OleDb.OleDbConnection("Provider=" & FormMenuGENE.sGlobalProviderOleDb & ";Data Source=" & FormMenuGENE.sGlobalDirectoryPathINFIC & "\LstInternet.xls" & ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1""")

                Using daINT As New OleDb.OleDbDataAdapter("select * from [Feuil1$] ", conExcelInternet)
                    daINT.Fill(dataSetINTER)

                End Using
            End Using
        End If

        Dim sYear As String = ""
        Dim sCategory As String = ""
        Dim oTabPage As TabPage
        ' Each enabled key selects its tab, grid, sYear and sCategory; sYear is searched as a
        ' substring in column 6 of the export, and sCategory is a Like pattern on column 4 ("*"
        ' any, "H*" starting with H, "D*" starting with D).
        For Each item In FormMenuGENE.dictionaryCategories1

            If item.Value = -1 Then
                Select Case item.Key
                    Case "PRE-LICENCIES"
                        TabPage1.Text = item.Key
                        oTabPage = TabPage1
                        dgwCoureur = DataGridViewPL
                        sYear = "Prélicencié"
                        sCategory = "*"
                    Case "POUSSINS"
                        TabPage2.Text = item.Key
                        oTabPage = TabPage2
                        dgwCoureur = DataGridViewPO
                        sYear = "Poussin"
                        sCategory = "*"
                    Case "PUPILLES"
                        TabPage3.Text = item.Key
                        oTabPage = TabPage3
                        dgwCoureur = DataGridViewPU
                        sYear = "Pupille"
                        sCategory = "*"
                    Case "BENJAMINS"
                        TabPage4.Text = item.Key
                        oTabPage = TabPage4
                        dgwCoureur = DataGridViewBE
                        sYear = "Benjamin"
                        sCategory = "*"
                    Case "BENJAMINS-G"
                        TabPage5.Text = item.Key
                        oTabPage = TabPage5
                        dgwCoureur = DataGridViewBEG
                        sYear = "Benjamin"
                        sCategory = "H*"
                    Case "BENJAMINS-F"
                        TabPage6.Text = item.Key
                        oTabPage = TabPage6
                        dgwCoureur = DataGridViewBEF
                        sYear = "Benjamin"
                        sCategory = "D*"
                    Case "MINIMES"
                        TabPage7.Text = item.Key
                        oTabPage = TabPage7
                        dgwCoureur = DataGridViewMI
                        sYear = "Minime"
                        sCategory = "*"
                    Case "MINIMES-G"
                        TabPage8.Text = item.Key
                        oTabPage = TabPage8
                        dgwCoureur = DataGridViewMIG
                        sYear = "Minime"
                        sCategory = "H*"
                    Case "MINIMES-F"
                        TabPage9.Text = item.Key
                        oTabPage = TabPage9
                        dgwCoureur = DataGridViewMIF
                        sYear = "Minime"
                        sCategory = "D*"

                End Select

                ' Clearing dataSetEXCEL keeps its table, so the next Fill puts this category's
                ' sheet into the same Tables(0) without rows from the previous category.
                dgwCoureur.Rows.Clear()
                dataSetEXCEL.Clear()
                If locOrigine = "EXCEL" Then

                    Using conExcelCoureur As New OleDb.OleDbConnection("Provider=" & FormMenuGENE.sGlobalProviderOleDb & ";Data Source=" & FormMenuGENE.sGlobalDirectoryPathINFIC & "\LstCoureurs.xls" & ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1""")


                        ' The sheet named after the category key is queried; only rows whose
                        ' Présence column is X or x are returned.
                        Using daXLS As New OleDb.OleDbDataAdapter("select * from [" + item.Key + "$] WHERE Présence = 'X' or Présence = 'x' ", conExcelCoureur)
                            daXLS.Fill(dataSetEXCEL)

                        End Using
                    End Using

                    For i As Integer = 0 To dataSetEXCEL.Tables(0).Rows.Count - 1
                        ' Grid columns come from sheet columns 0, 1, 2, 5, 3, 4 and 6; the dossard
                        ' is converted to Integer, and the first name is recased, e.g. "jEAN"
                        ' becomes "Jean".
                        dgwCoureur.Rows.Add(CInt(dataSetEXCEL.Tables(0).Rows(i).Item(0).ToString), dataSetEXCEL.Tables(0).Rows(i).Item(1).ToString, Strings.Left(dataSetEXCEL.Tables(0).Rows(i).Item(2).ToString, 1).ToUpper + Mid(dataSetEXCEL.Tables(0).Rows(i).Item(2).ToString, 2).ToLower, FormatLicence(dataSetEXCEL.Tables(0).Rows(i).Item(5).ToString), dataSetEXCEL.Tables(0).Rows(i).Item(3).ToString, dataSetEXCEL.Tables(0).Rows(i).Item(4).ToString, dataSetEXCEL.Tables(0).Rows(i).Item(6).ToString)

                    Next

                End If

                If locOrigine = "INTERNET" Then
                    Using conExcelCoureur As New OleDb.OleDbConnection("Provider=" & FormMenuGENE.sGlobalProviderOleDb & ";Data Source=" & FormMenuGENE.sGlobalDirectoryPathINFIC & "\LstCoureurs.xls" & ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1""")

                        ' Here the whole category sheet is loaded without a presence filter, since
                        ' presence is decided by matching the export.
                        Using daXLS As New OleDb.OleDbDataAdapter("select * from [" + item.Key + "$]", conExcelCoureur)
                            daXLS.Fill(dataSetEXCEL)

                        End Using
                    End Using

                    ' Stays True until a LstCoureurs row with the same licence is found for the
                    ' current export row.
                    Dim bGlobalPrésence As Boolean
                    Dim sClass As String = ""
                    Dim sAnnee As String = ""

                    For i As Integer = 0 To dataSetINTER.Tables(0).Rows.Count - 1


                        ' Substring match on column 6 of the export, case-sensitive, and the
                        ' sex of column 4 against sCategory: BENJAMINS-G takes only the boys.
                        If dataSetINTER.Tables(0).Rows(i).Item(6).ToString.Contains(sYear) And dataSetINTER.Tables(0).Rows(i).Item(4).ToString Like sCategory Then

                            Dim y As Integer = 0
                            bGlobalPrésence = True
                            ' The search stops at the first match, so an export row adds at most
                            ' one known rider; licences are compared as raw column-5 strings,
                            ' before FormatLicence.
                            While y < dataSetEXCEL.Tables(0).Rows.Count And bGlobalPrésence


                                If dataSetEXCEL.Tables(0).Rows(y).Item(5).ToString = dataSetINTER.Tables(0).Rows(i).Item(5).ToString Then

                                    bGlobalPrésence = False

                                    dgwCoureur.Rows.Add(CInt(dataSetEXCEL.Tables(0).Rows(y).Item(0).ToString), dataSetEXCEL.Tables(0).Rows(y).Item(1).ToString, Strings.Left(dataSetEXCEL.Tables(0).Rows(y).Item(2).ToString, 1).ToUpper + Mid(dataSetEXCEL.Tables(0).Rows(y).Item(2).ToString, 2).ToLower, FormatLicence(dataSetEXCEL.Tables(0).Rows(y).Item(5).ToString), dataSetEXCEL.Tables(0).Rows(y).Item(3).ToString, dataSetEXCEL.Tables(0).Rows(y).Item(4).ToString, dataSetEXCEL.Tables(0).Rows(y).Item(6).ToString)


                                End If

                                y += 1
                            End While
                            ' An export rider absent from LstCoureurs is added with dossard 0,
                            ' which flags the row and blocks the import further down.
                            If bGlobalPrésence = True Then

                                ' The birth year comes from column 11 through CDate, so the text
                                ' must parse as a date in the current culture.
                                sAnnee = CStr(Year(CDate(dataSetINTER.Tables(0).Rows(i).Item(11).ToString)))


                                If sYear = "Prélicencié" Then
                                    sClass = "PL"

                                Else
                                    ' The year is used as a key into FormMenuGENE.dictionaryAnnee
                                    ' to pick the class; pre-licensed riders get "PL" instead.
                                    sClass = FormMenuGENE.dictionaryAnnee(CInt(sAnnee))

                                End If


                                ' Column 4 equal to "D" adds "-F", so a class X becomes "X-F".
                                If dataSetINTER.Tables(0).Rows(i).Item(4).ToString = "D" Then
                                    sClass = sClass + "-F"

                                End If


                                ' The export layout differs from LstCoureurs: name in column 2,
                                ' first name in column 3, and the fifth grid cell from column 8.
                                dgwCoureur.Rows.Add(0, dataSetINTER.Tables(0).Rows(i).Item(2).ToString, Strings.Left(dataSetINTER.Tables(0).Rows(i).Item(3).ToString, 1).ToUpper + Mid(dataSetINTER.Tables(0).Rows(i).Item(3).ToString, 2).ToLower, FormatLicence(dataSetINTER.Tables(0).Rows(i).Item(5).ToString), dataSetINTER.Tables(0).Rows(i).Item(8).ToString, sAnnee, sClass)

                            End If

                        End If

                    Next

                End If

                For Each Row As DataGridViewRow In dgwCoureur.Rows
                    ' Any row with dossard 0 gets an error text and disables ButtonImporter;
                    ' nothing in this form enables it again, so one unknown rider in any category
                    ' blocks the whole import.
                    If Row.Cells("Dossard").Value = 0 Then
                        Row.Cells("Dossard").ErrorText = "Veuillez ajouter manuellement ce coureur dans le fichier LSTCoureur.xls"
                        ButtonImporter.Enabled = False
                    End If
                Next

                ' Header-click sorting is turned off, but the call below still orders rows by
                ' ascending dossard, so unknown riders (dossard 0) appear first.
                For Each Column As Object In dgwCoureur.Columns
                    Column.SortMode = DataGridViewColumnSortMode.NotSortable

                Next
                dgwCoureur.Sort(dgwCoureur.Columns("Dossard"), System.ComponentModel.ListSortDirection.Ascending)
                dgwCoureur.ScrollBars = ScrollBars.Vertical
            End If
        Next

        ' Tabs whose text still contains "TabPage" were not given a category name above and are
        ' removed; i -= 1 re-checks the index that the next tab moves into.
        For i As Integer = 0 To TabControl.TabCount - 1
            ' The upper bound is fixed from the starting TabCount, so after removals later indexes
            ' fall past the last tab, and the empty Catch absorbs that.
            Try
                oTabPage = TabControl.TabPages.Item(i)

                If oTabPage.Text.Contains("TabPage") Then
                    TabControl.Controls.Remove(TabControl.TabPages.Item(i))
                    i -= 1
                End If
                oTabPage = Nothing
            Catch ex As Exception

            End Try

        Next

        ' The form is sized to the summed column widths of DataGridViewPL plus margins; with 500
        ' px of columns it becomes 561/531/521 when the vertical scrollbar is enabled, otherwise
        ' 543/511/502.
        Dim iWidth As Integer = 0

        For i As Integer = 0 To DataGridViewPL.ColumnCount - 1

            iWidth += DataGridViewPL.Columns(i).Width

        Next

        ' The grid's vertical scrollbar is found among its child controls, and its Enabled state
        ' decides which margins apply.
        Dim vScroll As VScrollBar = DataGridViewPL.Controls.OfType(Of VScrollBar).SingleOrDefault()


        If vScroll.Enabled = True Then


            Me.Width = iWidth + 61
            TabControl.Width = iWidth + 31
            DataGridViewPL.Width = iWidth + 21

        Else
            Me.Width = iWidth + 43
            TabControl.Width = iWidth + 11
            DataGridViewPL.Width = iWidth + 2

        End If


        ' The division yields a Double that is rounded when the Point is built; a 561 px form and
        ' a 100 px button give 230.5, rounded to 230.
        ButtonImporter.Location = New Point(Me.Width / 2 - ButtonImporter.Width / 2, ButtonImporter.Location.Y)


        Me.CenterToScreen()

    End Sub

    ''' <summary>
    ''' Tab texts were set to the category keys at load, so the text identifies the grid; the form
    ''' is then resized to that grid as on load.
    ''' </summary>
    Private Sub TabControl_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl.Selecting
        Dim dgwCoureur As DataGridView

        Select TabControl.TabPages.Item(e.TabPageIndex).Text
            Case "PRE-LICENCIES"
                dgwCoureur = DataGridViewPL

            Case "POUSSINS"
                dgwCoureur = DataGridViewPO
            Case "PUPILLES"
                dgwCoureur = DataGridViewPU
            Case "BENJAMINS"
                dgwCoureur = DataGridViewBE
            Case "BENJAMINS-G"
                dgwCoureur = DataGridViewBEG
            Case "BENJAMINS-F"
                dgwCoureur = DataGridViewBEF
            Case "MINIMES"
                dgwCoureur = DataGridViewMI
            Case "MINIMES-G"
                dgwCoureur = DataGridViewMIG
            Case "MINIMES-F"
                dgwCoureur = DataGridViewMIF
        End Select

        Dim iWidth As Integer = 0
        For i As Integer = 0 To dgwCoureur.ColumnCount - 1
            iWidth += dgwCoureur.Columns(i).Width
        Next

        Dim vScroll As VScrollBar = dgwCoureur.Controls.OfType(Of VScrollBar).SingleOrDefault()


        If vScroll.Enabled = True Then
            Me.Width = iWidth + 61
            TabControl.Width = iWidth + 31
            dgwCoureur.Width = iWidth + 21
        Else
            Me.Width = iWidth + 43
            TabControl.Width = iWidth + 11
            dgwCoureur.Width = iWidth + 2
        End If


        ButtonImporter.Location = New Point(Me.Width / 2 - ButtonImporter.Width / 2, ButtonImporter.Location.Y)
        Me.CenterToScreen()
    End Sub


    ''' <summary>
    ''' For "INTERNET", every listed rider is first marked present in LstCoureurs.xls; for both
    ''' origins Import_Coureurs then runs, the menu's flag is set, and the form closes.
    ''' </summary>
    Private Sub ButtonImporter_Click(sender As Object, e As EventArgs) Handles ButtonImporter.Click
        Dim dgwCoureur As DataGridView
        If locOrigine = "INTERNET" Then
            Try
                Using cmdImportCSV As New OleDb.OleDbCommand()
                ' This connection omits IMEX=1, so the workbook is opened for the UPDATE
                ' statements below.
                Using conExcelCoureur As New OleDb.OleDbConnection("Provider=" & FormMenuGENE.sGlobalProviderOleDb & ";Data Source=" & FormMenuGENE.sGlobalDirectoryPathINFIC & "\LstCoureurs.xls" & ";Extended Properties=""Excel 8.0;HDR=Yes""")
                Dim insert_string As String

                conExcelCoureur.Open()
                cmdImportCSV.Connection = conExcelCoureur
                ' The same category filter as at load maps each enabled key to its grid and to the
                ' sheet of the same name.
                For Each item In FormMenuGENE.dictionaryCategories1
                    If item.Value = -1 Then
                        Select Case item.Key
                            Case "PRE-LICENCIES"
                                dgwCoureur = DataGridViewPL
                            Case "POUSSINS"
                                dgwCoureur = DataGridViewPO
                            Case "PUPILLES"
                                dgwCoureur = DataGridViewPU
                            Case "BENJAMINS"
                                dgwCoureur = DataGridViewBE
                            Case "BENJAMINS-G"
                                dgwCoureur = DataGridViewBEG
                            Case "BENJAMINS-F"
                                dgwCoureur = DataGridViewBEF
                            Case "MINIMES"
                                dgwCoureur = DataGridViewMI
                            Case "MINIMES-G"
                                dgwCoureur = DataGridViewMIG
                            Case "MINIMES-F"
                                dgwCoureur = DataGridViewMIF

                        End Select

                        For Each Row As DataGridViewRow In dgwCoureur.Rows

                            ' The dossard is converted with CInt and appended to the SQL; since
                            ' import is only enabled when no row has dossard 0, each row targets a
                            ' known rider.
                            insert_string = "Update [" + item.Key + "$] set Présence = 'X' where Dossard = " & CInt(Row.Cells("Dossard").Value)
                            cmdImportCSV.CommandText = insert_string
                            cmdImportCSV.ExecuteNonQuery()

                        Next

                    End If
                Next
                conExcelCoureur.Close()
                End Using
                End Using


            Catch ex As Exception
                ' Errors are displayed and the import below is not run.
                MsgBox(ex.ToString())
                ' Leaving here also keeps the form open and the menu disabled.
                Exit Sub
            End Try


        End If

        Import_Coureurs()

        ' The flag on the menu form is set only after Import_Coureurs returns.
        FormMenuGENE.bGlobalCdImportCoureur = True


        Me.Close()

    End Sub

End Class
