' Turns the input text into an encoded barcode string with a Code39Fonts object and draws it in a
' font built from the height, point-size and human-readable controls. Each input or option change
' rebuilds the string or the font and calls Refresh, so the Paint handler redraws the barcode
' centered horizontally. The font lives in m_font and is created only after Load sets
' m_formLoaded. Painting, measuring and printing all share that font. Printing goes through a
' preview dialog that draws the same string at a fixed position.
Imports EvteNix.Code39
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing


''' <summary>
''' Demonstrates the use of the RenlaLia Code 39 fonts in .NET
''' </summary>

Public Class MainForm
    ''' <summary>
    ''' Lets UpdateDisplayFont ignore control events raised before Load has run.
    ''' </summary>
    Dim m_formLoaded As Boolean = False
    ''' <summary>
    ''' Nothing until the first UpdateDisplayFont after Load. After that it is replaced there, and
    ''' the previous font is disposed.
    ''' </summary>
    Dim m_font As Font
    Private Sub MainForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit
        Dim strBarcode As String = GetBarcode(txtInput.Text)
        If String.IsNullOrEmpty(strBarcode) Then Exit Sub
        Dim strformat As StringFormat = Nothing
        ' strformat is filled ByRef by the measurement and then reused for drawing, so the drawn
        ' text matches the measured width.
        Dim rect As Rectangle = Rectangle.Round(MeasureBarcodeDimensions(g, strBarcode, strformat))
        ' For example, a client width of 600 and a barcode width of 400 give startX = 100.
        Dim startX As Single = (Me.ClientSize.Width - rect.Width) / 2.0F
        Dim startY As Single = 160
        g.DrawString(strBarcode, m_font, Brushes.Black, startX, startY, strformat)
        strformat.Dispose()
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any event raised by this assignment is ignored because m_formLoaded is still False, so
        ' the explicit call below builds the first font.
        cboFontHeight.Text = "3"
        m_formLoaded = True
        UpdateDisplayFont()
    End Sub

    Private Sub MainForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The centering depends on the client width, so a resize needs a full repaint.
        Refresh()
    End Sub

#Region " Printing "
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim dlg As New PrintPreviewDialog
        Dim doc As New PrintDocument
        AddHandler doc.PrintPage, AddressOf doc_PrintPage
        dlg.Document = doc
        dlg.ShowDialog(Me)
        ' ShowDialog is modal, so the document and dialog are disposed only after the preview
        ' closes.
        doc.Dispose()
        dlg.Dispose()

    End Sub
    Private Sub doc_PrintPage(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Uses the default string format at a fixed offset, with no measuring or centering.
        ev.Graphics.DrawString(GetBarcode(txtInput.Text), m_font, Brushes.Black, 100, 100)
        ev.HasMorePages = False
    End Sub
#End Region

#Region " Change barcode display "

    Private Sub cboFontHeight_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFontHeight.SelectedIndexChanged
        UpdateDisplayFont()
        Refresh()

    End Sub

    Private Sub cboPointSize_TextChanged(sender As Object, e As EventArgs) Handles cboPointSize.TextChanged
        UpdateDisplayFont()
        Refresh()
    End Sub

    Private Sub chkHumanReadable_CheckedChanged(sender As Object, e As EventArgs) Handles chkHumanReadable.CheckedChanged
        UpdateDisplayFont()
        Refresh()
    End Sub

    Private Sub chkAddCheckChar_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddCheckChar.CheckedChanged
        ' The check-character option changes only the encoded text, not the font, so the font is
        ' not rebuilt.
        txtEncodedText.Text = GetBarcode(txtInput.Text)
        Refresh()
    End Sub
#End Region

#Region " Text change "
    Private Sub txtInput_TextChanged(sender As Object, e As EventArgs) Handles txtInput.TextChanged
        txtEncodedText.Text = GetBarcode(txtInput.Text)
        Refresh()
    End Sub

#End Region


#Region " Code 39 "
    Private Function GetBarcode(input As String) As String
        'Use Code39 or Code39check based on form properties
        If chkAddCheckChar.Checked Then
            ' A new Code39Fonts instance is created on every call.
            Return New Code39Fonts().Code39Check(input)
        Else
            Return New Code39Fonts().Code39(input)
        End If
    End Function
    Private Function GetFontName() As String
        Dim fontheight As String = cboFontHeight.Text
        Dim strHumanReadable As String = "h"
        If chkHumanReadable.Checked = False Then strHumanReadable = ""
        ' For example, height "3" with human-readable checked gives "BCW_Code39h_3", and unchecked
        ' gives "BCW_Code39_3".
        Return "BCW_Code39" & strHumanReadable & "_" & fontheight
    End Function
#End Region

#Region " Measure Barcode "
    ''' <summary>
    '''  Get Barcode dimensions using MeasureCharacterRanges and the origin (upper-left)
    ''' </summary>
    Private Function MeasureBarcodeDimensions( _
    ByRef g As Graphics, _
    ByVal str As String, _
    ByRef refStrFormat As StringFormat _
    ) As RectangleF
        'Calculate the barcode area so that we can center the barcode within the client area.
        Dim characterRanges(0) As CharacterRange
        ' A single range covers the whole string, so the measurement returns exactly one region.
        characterRanges(0) = New CharacterRange(0, str.Length)
        refStrFormat = StringFormat.GenericTypographic
        refStrFormat.SetMeasurableCharacterRanges(characterRanges)
        ' The layout box is large, so the measured bounds are not cut short by the layout width.
        Dim layoutrect As New RectangleF(0.0F, 0.0F, 5000.0F, 5000.0F)
        Dim regions() As Region = g.MeasureCharacterRanges(str, m_font, layoutrect, refStrFormat)
        Dim bounds As RectangleF = regions(0).GetBounds(g)
        regions(0).Dispose()
        Return bounds
    End Function

#End Region

#Region " Update the display "
#End Region

#Region " Update font and data "

    Private Sub UpdateDisplayFont()
        If m_formLoaded = False Then Exit Sub
        Dim strFontName As String = GetFontName()
        Try
            Dim oldFont As Font = m_font
            ' A non-numeric point size makes Convert.ToInt32 throw, and the Catch reports it.
            ' m_font then keeps the previous font.
            m_font = New Font(strFontName, Convert.ToInt32(cboPointSize.Text))
            ' The old font is disposed only after the new one has been created successfully.
            If oldFont IsNot Nothing Then oldFont.Dispose()
            txtFontUsed.Text = strFontName
            txtEncodedText.Text = GetBarcode(txtInput.Text) 'Update the display with the GetBarcode text
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
#End Region

End Class
