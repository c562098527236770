<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEncodedText = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkHumanReadable = New System.Windows.Forms.CheckBox()
        Me.cboFontHeight = New System.Windows.Forms.ComboBox()
        Me.cboPointSize = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFontUsed = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkAddCheckChar = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout
        Me.SuspendLayout
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(116, 19)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(123, 20)
        Me.txtInput.TabIndex = 1
        Me.txtInput.Text = "1234"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(492, 92)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(109, 23)
        Me.btnPrint.TabIndex = 10
        Me.btnPrint.Text = "Print Preview..."
        Me.btnPrint.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(9, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Barcode to encode"
        '
        'txtEncodedText
        '
        Me.txtEncodedText.Location = New System.Drawing.Point(116, 41)
        Me.txtEncodedText.Name = "txtEncodedText"
        Me.txtEncodedText.ReadOnly = true
        Me.txtEncodedText.Size = New System.Drawing.Size(123, 20)
        Me.txtEncodedText.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(9, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Encoded text"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(9, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Font used"
        '
        'chkHumanReadable
        '
        Me.chkHumanReadable.AutoSize = true
        Me.chkHumanReadable.Checked = true
        Me.chkHumanReadable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHumanReadable.Location = New System.Drawing.Point(249, 22)
        Me.chkHumanReadable.Name = "chkHumanReadable"
        Me.chkHumanReadable.Size = New System.Drawing.Size(124, 17)
        Me.chkHumanReadable.TabIndex = 7
        Me.chkHumanReadable.Text = "Human readable text"
        Me.chkHumanReadable.UseVisualStyleBackColor = true
        '
        'cboFontHeight
        '
        Me.cboFontHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontHeight.FormattingEnabled = true
        Me.cboFontHeight.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.cboFontHeight.Location = New System.Drawing.Point(547, 19)
        Me.cboFontHeight.Name = "cboFontHeight"
        Me.cboFontHeight.Size = New System.Drawing.Size(54, 21)
        Me.cboFontHeight.TabIndex = 8
        '
        'cboPointSize
        '
        Me.cboPointSize.FormattingEnabled = true
        Me.cboPointSize.Items.AddRange(New Object() {"14", "16", "18", "20", "22", "24", "26", "28", "30", "32", "34", "36", "38", "40", "42", "44", "46", "48", "72", "96"})
        Me.cboPointSize.Location = New System.Drawing.Point(547, 41)
        Me.cboPointSize.MaxLength = 3
        Me.cboPointSize.Name = "cboPointSize"
        Me.cboPointSize.Size = New System.Drawing.Size(54, 21)
        Me.cboPointSize.TabIndex = 9
        Me.cboPointSize.Text = "24"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(446, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Font height"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(446, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Font point size"
        '
        'txtFontUsed
        '
        Me.txtFontUsed.Location = New System.Drawing.Point(116, 64)
        Me.txtFontUsed.Name = "txtFontUsed"
        Me.txtFontUsed.ReadOnly = true
        Me.txtFontUsed.Size = New System.Drawing.Size(123, 20)
        Me.txtFontUsed.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox1.Controls.Add(Me.chkAddCheckChar)
        Me.GroupBox1.Controls.Add(Me.txtInput)
        Me.GroupBox1.Controls.Add(Me.txtFontUsed)
        Me.GroupBox1.Controls.Add(Me.btnPrint)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtEncodedText)
        Me.GroupBox1.Controls.Add(Me.cboPointSize)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboFontHeight)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkHumanReadable)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(618, 125)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Barcode Properties"
        '
        'chkAddCheckChar
        '
        Me.chkAddCheckChar.AutoSize = true
        Me.chkAddCheckChar.Location = New System.Drawing.Point(249, 45)
        Me.chkAddCheckChar.Name = "chkAddCheckChar"
        Me.chkAddCheckChar.Size = New System.Drawing.Size(126, 17)
        Me.chkAddCheckChar.TabIndex = 22
        Me.chkAddCheckChar.Text = "Add check character"
        Me.chkAddCheckChar.UseVisualStyleBackColor = true
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(642, 320)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = true
        Me.Name = "MainForm"
        Me.Text = "RenlaLia Code 39 Fonts Example"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Private WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEncodedText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkHumanReadable As System.Windows.Forms.CheckBox
    Friend WithEvents cboFontHeight As System.Windows.Forms.ComboBox
    Friend WithEvents cboPointSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFontUsed As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAddCheckChar As System.Windows.Forms.CheckBox
End Class
