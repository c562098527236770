Imports Xunit

' Drives MainForm as the program shows it; needs a display (xvfb-run where there is none).
Public Class MainFormTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a fresh form.
    ''' </summary>
    Private ReadOnly form As New BrateLix.MainForm()

    Public Sub New()
        ' Showing the form raises its Load event, which the default-value assertions rely on.
        form.Show()
    End Sub

    Private Function Find(name As String) As Control
        ' Also searches nested child controls; an unknown name gives an empty array, so indexing
        ' throws and fails the test.
        Return form.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub LoadShowsTheDefaultEncodingAndFont()
        Assert.Equal("512348", Find("txtEncodedText").Text)
        Assert.Equal("BCW_Code39h_3", Find("txtFontUsed").Text)
    End Sub

    <Fact>
    Public Sub TypedTextUpdatesTheEncodedText()
        Find("txtInput").Text = "HELLO 12"
        Assert.Equal("5HELLO%20128", Find("txtEncodedText").Text)
    End Sub

    <Fact>
    Public Sub CheckCharacterGivesTheCheckEncoding()
        ' Only the check box changes here, so the input keeps its loaded default.
        CType(Find("chkAddCheckChar"), CheckBox).Checked = True
        Assert.Equal("61234A3", Find("txtEncodedText").Text)
    End Sub

    <Fact>
    Public Sub HeightAndHumanReadableChangeTheFontName()
        Find("cboFontHeight").Text = "5"
        CType(Find("chkHumanReadable"), CheckBox).Checked = False
        Assert.Equal("BCW_Code39_5", Find("txtFontUsed").Text)
    End Sub
End Class
