''' <summary>
''' Lets the user pick one of five series radio buttons, then closes and exposes the picked button's
''' caption through MyTextValue. On load the form centers itself, preselects the empty option and
''' clears the stored value. Separate Load handlers wire each series button to one shared
''' CheckedChanged handler. Closing without picking a series leaves MyTextValue empty.
''' </summary>
Public Class FormSelectSerie
    ''' <summary>
    ''' Stays empty until a series button is chosen.
    ''' </summary>
    Dim strValue As String

    Public ReadOnly Property MyTextValue() As String
        Get
            Return strValue
        End Get
    End Property

    Private Sub FormSelectSerie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Activate()
        CenterToScreen()
        RadioButtonVide.Checked = True
        strValue = ""
    End Sub

    Private Sub RadioButtonSerieA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All five series buttons share OnCheckedChangedRadioButton.
        AddHandler RadioButtonSerieA.CheckedChanged, AddressOf OnCheckedChangedRadioButton
    End Sub

    Private Sub RadioButtonSerieB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler RadioButtonSerieB.CheckedChanged, AddressOf OnCheckedChangedRadioButton
    End Sub

    Private Sub RadioButtonSerieC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler RadioButtonSerieC.CheckedChanged, AddressOf OnCheckedChangedRadioButton
    End Sub

    Private Sub RadioButtonSerieD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler RadioButtonSerieD.CheckedChanged, AddressOf OnCheckedChangedRadioButton
    End Sub

    Private Sub RadioButtonSerieE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler RadioButtonSerieE.CheckedChanged, AddressOf OnCheckedChangedRadioButton
    End Sub

    Private Sub OnCheckedChangedRadioButton(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rdb As RadioButton = CType(sender, RadioButton)

        ' Events raised while the empty option is checked are ignored, so leaving a series button
        ' for the empty option records nothing.
        If RadioButtonVide.Checked = True Then
            Return
        End If

        ' The caption itself is the result, so editing a button's text changes what callers
        ' receive.
        strValue = rdb.Text
        Me.Close()
    End Sub

End Class
