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
