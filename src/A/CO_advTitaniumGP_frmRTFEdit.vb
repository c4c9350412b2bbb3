' A rich-text editing form: buttons and a context menu apply bold, italic, size, color, highlight,
' alignment, undo/redo and clipboard actions to the RichTextBox selection, and Save As writes the
' box to disk. Load fixes the box at CO_RichTextBoxSize wide, centres it, and then builds the
' context menu. The Resize and SizeChanged handlers share that width field. Each keeps the box at
' that width and centred while the form is wide enough, and clamps and shrinks it when the form is
' narrow. Callers set CO_Origin before saving, and it seeds the save dialog's file name.
Option Compare Text
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
Public Class CO_advTitaniumGP_frmRTFEdit
    ''' <summary>
    ''' Target width in pixels shared by Load, Resize and SizeChanged, and the value the box is
    ''' reset to whenever the form is wide enough.
    ''' </summary>
    Private CO_RichTextBoxSize As Integer = 319
    Public CO_RTFContents As String
    ''' <summary>
    ''' Used only as the initial file name offered by the Save As dialog.
    ''' </summary>
    Public CO_Origin As String

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_frmRTFEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the width is changed here; the box keeps its designer height.
        Me.CO_RichTextBox1.Size = New System.Drawing.Point(Me.CO_RichTextBoxSize, CO_RichTextBox1.Height)
        ' The X position centres the box on the form's outer width. The `/` yields a Double that
        ' is converted back to Integer: a form 400 wide gives (400 - 319) / 2 = 40.5, which rounds
        ' half-to-even to 40.
        Me.CO_RichTextBox1.Location = New System.Drawing.Point((Me.Size.Width - Me.CO_RichTextBoxSize) / 2, CO_RichTextBox1.Location.Y)


        ' The menu is built once per load, so the handlers it wires are attached only once.
        CO_InitContextMenu()

    End Sub

    ' <summary>
    ' handles bold button click
    ' </summary>
    ' <remarks>
    ' </remarks>
    Private Sub CO_BoldButton_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles CO_btnBold.Click


        ' The font is rebuilt with the selection's style with bold flipped, so italic, underline
        ' and strikeout are kept.
        If Me.CO_RichTextBox1.SelectionFont Is Nothing Then Return
        ' Masking only the bold bit keeps the other flags: Bold Or Italic, And Not Bold, leaves
        ' Italic. Both inner branches assign the same style, so the italic test does not change
        ' the outcome.
        If Me.CO_RichTextBox1.SelectionFont.Bold Then
            If Me.CO_RichTextBox1.SelectionFont.Italic Then
                Me.CO_RichTextBox1.SelectionFont = _
                   New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont, _
                                           Me.CO_RichTextBox1.SelectionFont.Style And Not System.Drawing.FontStyle.Bold)
            Else
                Me.CO_RichTextBox1.SelectionFont = _
                   New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont, _
                                           Me.CO_RichTextBox1.SelectionFont.Style And Not System.Drawing.FontStyle.Bold)
            End If

        ElseIf Me.CO_RichTextBox1.SelectionFont.Bold = False Then
            If Me.CO_RichTextBox1.SelectionFont.Italic Then
                Me.CO_RichTextBox1.SelectionFont = _
                   New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont, _
                                           Me.CO_RichTextBox1.SelectionFont.Style Or System.Drawing.FontStyle.Bold)

            Else
                Me.CO_RichTextBox1.SelectionFont = _
                   New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont, _
                                           Me.CO_RichTextBox1.SelectionFont.Style Or System.Drawing.FontStyle.Bold)
            End If
        End If
        ' Returns keyboard focus to the box after the toolbar click, so typing continues at the
        ' styled selection.
        Me.CO_RichTextBox1.Focus()
    End Sub

    ' <summary>
    ' handles italic button click
    ' </summary>
    ' <remarks>
    ' </remarks>
    Private Sub CO_ItalicButton_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles CO_btnItalic.Click


        ' The font is rebuilt with the selection's style with italic flipped, so bold, underline
        ' and strikeout are kept.
        If Me.CO_RichTextBox1.SelectionFont Is Nothing Then Return
        ' Same pattern as bold: Bold Or Italic, And Not Italic, leaves Bold, and Or adds italic
        ' back without touching the other flags.
        If Me.CO_RichTextBox1.SelectionFont.Italic Then
            If Me.CO_RichTextBox1.SelectionFont.Bold Then
                Me.CO_RichTextBox1.SelectionFont = _
                   New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont, _
                                           Me.CO_RichTextBox1.SelectionFont.Style And Not System.Drawing.FontStyle.Italic)
            Else
                Me.CO_RichTextBox1.SelectionFont = _
                   New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont, _
                                           Me.CO_RichTextBox1.SelectionFont.Style And Not System.Drawing.FontStyle.Italic)
            End If

        ElseIf Me.CO_RichTextBox1.SelectionFont.Italic = False Then
            If Me.CO_RichTextBox1.SelectionFont.Bold Then
                Me.CO_RichTextBox1.SelectionFont = _
                   New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont, _
                                           Me.CO_RichTextBox1.SelectionFont.Style Or System.Drawing.FontStyle.Italic)

            Else
                Me.CO_RichTextBox1.SelectionFont = _
                   New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont, _
                                           Me.CO_RichTextBox1.SelectionFont.Style Or System.Drawing.FontStyle.Italic)
            End If
        End If
        Me.CO_RichTextBox1.Focus()
    End Sub

    Private Sub CO_FontButton_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles CO_btnFont.Click


        Dim FontDialog1 As New FontDialog()

        ' Set the current font member of the dialog box in case it 
        ' is different from the typeface member of the Rich Text Box
        FontDialog1.Font = Me.CO_RichTextBox1.SelectionFont

        ' The dialog result is not checked, so the dialog's Font is assigned even on Cancel.
        ' Because the dialog was seeded with the current selection font, a cancel reassigns that
        ' font.
        Dim dr As DialogResult = FontDialog1.ShowDialog()

        Me.CO_RichTextBox1.SelectionFont = FontDialog1.Font
        Me.CO_RichTextBox1.Focus()
    End Sub

    Private Sub CO_ChangeFontColorButton_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles CO_btnColor.Click


        Dim ColorDialog1 As New ColorDialog()

        ' The dialog is seeded with the selection's color, so a Cancel, which also assigns the
        ' dialog's color, leaves the text color as it was.
        ColorDialog1.Color = Me.CO_RichTextBox1.SelectionColor

        ' Display the dialog and update the value of the RichTextBox.
        Dim dr As DialogResult = ColorDialog1.ShowDialog()
        Me.CO_RichTextBox1.SelectionColor = ColorDialog1.Color

        Me.CO_RichTextBox1.Focus()
    End Sub

    Private Sub CO_ChangeHighliterColorButton_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles CO_btnHighlight.Click


        Dim ColorDialog1 As New ColorDialog()

        ' Works on the selection's background (highlight) color, not the control's BackColor.
        ColorDialog1.Color = Me.CO_RichTextBox1.SelectionBackColor

        ' Display the dialog and update the value of the RichTextBox.
        Dim dr As DialogResult = ColorDialog1.ShowDialog()
        Me.CO_RichTextBox1.SelectionBackColor = ColorDialog1.Color
        Me.CO_RichTextBox1.Focus()

    End Sub


    Private Sub CO_ChangeBackgroundColorButton_Click(ByVal sender As System.Object, _
  ByVal e As System.EventArgs) Handles CO_btnFill.Click


        Dim ColorDialog1 As New ColorDialog()

        ColorDialog1.Color = Me.CO_RichTextBox1.BackColor

        ' Display the dialog and update the value of the RichTextBox.
        Dim dr As DialogResult = ColorDialog1.ShowDialog()
        ' Unlike the highlight button, this recolors the whole control's background rather than
        ' the selection.
        Me.CO_RichTextBox1.BackColor = ColorDialog1.Color
        Me.CO_RichTextBox1.Focus()

    End Sub

    Private Sub CO_UndoButton_Click(ByVal sender As System.Object, _
  ByVal e As System.EventArgs) Handles CO_btnUndo.Click

        ' Undo and Redo use the RichTextBox's own edit history, so formatting changes made through
        ' SelectionFont and SelectionColor are part of it.
        Me.CO_RichTextBox1.Undo()
        Me.CO_RichTextBox1.Focus()

    End Sub

    Private Sub CO_ReDoButton_Click(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles CO_btnRedo.Click


        Me.CO_RichTextBox1.Redo()
        Me.CO_RichTextBox1.Focus()

    End Sub

    Private Sub CO_SizeUpButton_Click(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles CO_btnIncrease.Click


        Try
            ' The new font takes only the family and a size, so the selection becomes Regular and
            ' loses bold and italic. Int truncates, for example 9.75 + 2 = 11.75 becomes 11. A
            ' mixed selection has a Nothing SelectionFont; the resulting exception is swallowed,
            ' and nothing changes.
            Me.CO_RichTextBox1.SelectionFont = _
              New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont.FontFamily, _
                                      Int(Me.CO_RichTextBox1.SelectionFont.SizeInPoints + 2))

        Catch ex As Exception

        End Try

        Me.CO_RichTextBox1.Focus()

    End Sub


    Private Sub CO_SizeDownButton_Click(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles CO_btnDecrease.Click


        Try
            ' Int truncates the reduced size, for example 3 goes to 1. Starting from 2.5 gives
            ' 0.5, then 0, and a Font of size 0 throws. The Catch swallows that, so shrinking
            ' stops at the smallest size above zero.
            Me.CO_RichTextBox1.SelectionFont = _
              New System.Drawing.Font(Me.CO_RichTextBox1.SelectionFont.FontFamily, _
                                      Int(Me.CO_RichTextBox1.SelectionFont.SizeInPoints - 2))

        Catch ex As Exception

        End Try

        Me.CO_RichTextBox1.Focus()
    End Sub


    ''' <summary>
    ''' Alignment applies to every paragraph touched by the selection. None of the alignment
    ''' handlers call Focus, unlike the others.
    ''' </summary>
    Private Sub CO_alignLeftButton_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles CO_btnLeft.Click

        Me.CO_RichTextBox1.SelectionAlignment = _
                  HorizontalAlignment.Left

    End Sub

    Private Sub CO_AlignCenterButton_Click_1(ByVal sender As System.Object, _
 ByVal e As System.EventArgs) Handles CO_btnCenter.Click

        Me.CO_RichTextBox1.SelectionAlignment = _
HorizontalAlignment.Center
    End Sub

    Private Sub CO_AlignRightButton_Click(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles CO_btnRight.Click


        Me.CO_RichTextBox1.SelectionAlignment = _
HorizontalAlignment.Right

    End Sub

    Private Sub CO_CopyButton_Click(ByVal sender As System.Object, _
  ByVal e As System.EventArgs) Handles CO_btnCopy.Click


        ' The clipboard is cleared first. If SetText then throws, for instance on an empty
        ' selection, the clipboard stays empty and the error is ignored. Only plain text is
        ' copied, so formatting is not carried.
        My.Computer.Clipboard.Clear()

        Try
            Clipboard.SetText(Me.CO_RichTextBox1.SelectedText)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CO_PasteButton_Click(ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles CO_btnPaste.Click


        ' Paste runs only when text is present, so a clipboard holding only an image does nothing.
        If My.Computer.Clipboard.ContainsText = True Then
            Me.CO_RichTextBox1.Paste()
        End If

    End Sub

    Private Sub CO_CutButton_Click(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles CO_btnCut.Click


        My.Computer.Clipboard.Clear()

        'CUT the text to the Clipboard
        Try
            ' If SetText throws, as with an empty selection, the next line is skipped and no text
            ' is removed. The clipboard has already been cleared, though.
            Clipboard.SetText(Me.CO_RichTextBox1.SelectedText)
            Me.CO_RichTextBox1.SelectedText = ""
        Catch ex As Exception

        End Try

    End Sub

    ' <summary>
    ' handles centre resizing settings
    ' </summary>
    ' <remarks>
    ' </remarks>
    Private Sub CO_Create_Resize(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Me.Resize


        ' Above 319 + 17 = 336 wide, the box is reset to 319 and centred: at 500 wide, X = (500 -
        ' 319) / 2 = 90.5, which rounds to 90. The final anchor is all four sides, so the docking
        ' distances are recorded at the position just before centring.
        If Me.Size.Width > ((CO_RichTextBoxSize) + 17) Then
            Me.CO_RichTextBox1.Width = Me.CO_RichTextBoxSize
            'Start point locked


            Me.CO_RichTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left))

            Me.CO_RichTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
        Or System.Windows.Forms.AnchorStyles.Left _
        Or System.Windows.Forms.AnchorStyles.Right))


            Me.CO_RichTextBox1.Location = New System.Drawing.Point(((Me.Size.Width - (Me.CO_RichTextBoxSize)) / 2), Me.CO_RichTextBox1.Location.Y)
        End If

        ' At or below 353 wide, the box stays inside the form. At 340 wide, the first block sets X
        ' = 10; then 319 + 34 > 340, so the width becomes 340 - 16 - 10 = 314. Widths from 337 to
        ' 353 run both blocks.
        If Me.Size.Width <= ((CO_RichTextBoxSize) + (17 + 17)) Then
            ' Keeps at least an 8-pixel left margin when centring would push the box too far left.
            If Me.CO_RichTextBox1.Location.X < ((8)) Then
                Me.CO_RichTextBox1.Location = New System.Drawing.Point(((8)), Me.CO_RichTextBox1.Location.Y)
            End If

            'End point locked
            If ((Me.CO_RichTextBox1.Width + (17 + 17))) > (Me.Size.Width) Then
                Me.CO_RichTextBox1.Size = New System.Drawing.Point(((Me.Size.Width - (16)) _
                                                                        - (Me.CO_RichTextBox1.Location.X)), Me.CO_RichTextBox1.Size.Height)
            End If
            Me.CO_RichTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left))

            Me.CO_RichTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
        Or System.Windows.Forms.AnchorStyles.Left _
        Or System.Windows.Forms.AnchorStyles.Right))

        End If

    End Sub

    ' <summary>
    ' handles size changes
    ' </summary>
    ' <remarks>
    ' </remarks>
    Private Sub CO_Create_SizeChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Me.SizeChanged


        ' Same scheme as the Resize handler but with 4-pixel margins. Both handlers run on a size
        ' change, so whichever applies last decides the final geometry.
        If Me.Size.Width > ((CO_RichTextBoxSize) + 4) Then
            Me.CO_RichTextBox1.Width = Me.CO_RichTextBoxSize
            'Start point locked


            Me.CO_RichTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left))

            Me.CO_RichTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
        Or System.Windows.Forms.AnchorStyles.Left _
        Or System.Windows.Forms.AnchorStyles.Right))


            Me.CO_RichTextBox1.Location = New System.Drawing.Point(((Me.Size.Width - (Me.CO_RichTextBoxSize)) / 2), Me.CO_RichTextBox1.Location.Y)
        End If

        If Me.Size.Width <= ((CO_RichTextBoxSize) + (4 + 4)) Then
            If Me.CO_RichTextBox1.Location.X < ((8)) Then
                Me.CO_RichTextBox1.Location = New System.Drawing.Point(((8)), Me.CO_RichTextBox1.Location.Y)
            End If

            'End point locked
            If ((Me.CO_RichTextBox1.Width + (4 + 4))) > (Me.Size.Width) Then
                ' At 325 wide, the first block centres the box at X = 3. This block then moves it
                ' to X = 8, and because 319 + 8 > 325, the width becomes 325 - 8 - 8 = 309.
                Me.CO_RichTextBox1.Size = New System.Drawing.Point(((Me.Size.Width - (8)) _
                                                                        - (Me.CO_RichTextBox1.Location.X)), Me.CO_RichTextBox1.Size.Height)
            End If
            Me.CO_RichTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left))

            Me.CO_RichTextBox1.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom _
        Or System.Windows.Forms.AnchorStyles.Left _
        Or System.Windows.Forms.AnchorStyles.Right))

        End If

    End Sub


    ''' <summary>
    ''' The menu items reuse the toolbar handlers. Those handlers ignore sender, so a MenuItem
    ''' sender behaves like a button click.
    ''' </summary>
    Private Sub CO_InitContextMenu()


        Dim CO_ContextMenu As System.Windows.Forms.ContextMenu
        Dim CO_CutMenuItem As System.Windows.Forms.MenuItem
        Dim CO_CopyMenuItem As System.Windows.Forms.MenuItem
        Dim CO_PasteMenuItem As System.Windows.Forms.MenuItem
        Dim I As Integer

        ' Create a new ContextMenu object.
        CO_ContextMenu = New System.Windows.Forms.ContextMenu

        ' Create menu items.

        CO_CutMenuItem = New System.Windows.Forms.MenuItem("Cut")
        AddHandler CO_CutMenuItem.Click, AddressOf CO_CutButton_Click


        CO_CopyMenuItem = New System.Windows.Forms.MenuItem("Copy")
        AddHandler CO_CopyMenuItem.Click, AddressOf CO_CopyButton_Click

        CO_PasteMenuItem = New System.Windows.Forms.MenuItem("Paste")
        AddHandler CO_PasteMenuItem.Click, AddressOf CO_PasteButton_Click

        ' Add the menu items to the context menu.
        I = CO_ContextMenu.MenuItems.Add(CO_CutMenuItem)
        I = CO_ContextMenu.MenuItems.Add(CO_CopyMenuItem)
        CO_ContextMenu.MenuItems.Add(CO_PasteMenuItem)

        ' Associate the ContextMenu with the Rich TextBox.
        Me.CO_RichTextBox1.ContextMenu = CO_ContextMenu

    End Sub

    Private Sub CO_SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_SaveAsToolStripMenuItem.Click
        Dim dr As DialogResult
        Try

            Me.CO_SaveFileDialog1.FileName = Me.CO_Origin
            Me.CO_SaveFileDialog1.Filter = "Rich Text Format (*.rtf)|*.rtf|Word Document (*.doc)|*.doc"
            ' FilterIndex is 1-based: 1 is the .rtf entry and 2 is the .doc entry.
            Me.CO_SaveFileDialog1.FilterIndex = 1
            Me.CO_SaveFileDialog1.RestoreDirectory = True

            dr = Me.CO_SaveFileDialog1.ShowDialog
            ' Saving happens only on OK with a non-blank name. Cancel exits without writing.
            If dr = DialogResult.OK AndAlso Me.CO_SaveFileDialog1.FileName.ToString.Trim <> "" Then
                ' Only the first filter writes RTF. Choosing the .doc entry writes plain text, so
                ' formatting is not kept in that file.
                If Me.CO_SaveFileDialog1.FilterIndex = 1 Then
                    Me.CO_RichTextBox1.SaveFile(Me.CO_SaveFileDialog1.FileName.ToString, System.Windows.Forms.RichTextBoxStreamType.RichText)
                Else
                    Me.CO_RichTextBox1.SaveFile(Me.CO_SaveFileDialog1.FileName.ToString, System.Windows.Forms.RichTextBoxStreamType.PlainText)
                End If


            End If
        Catch ex As Exception
            Dim aNothing As System.Drawing.Color
            ' Any save error, such as an I/O failure, is reported through CO_advMessage with the
            ' menu item's text as context. Its return value is not used, and an unset Color is
            ' passed as aNothing.
            Dim bNothing As Boolean = CO_advMessage("Error believe couldn't save file " & ex.Message, "File Error", 16, vbOKOnly, "", aNothing, CO_SaveAsToolStripMenuItem.Text)
        End Try
    End Sub
End Class
End Namespace
