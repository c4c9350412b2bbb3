' Resets the data-entry controls on an extension tab page to empty or default values, reads a
' configured grid column width from the database, and hands an image to a shared picture box. The
' clearing routine walks the fields panel of the given tab page and picks a reset action from each
' control's exact runtime type. It can also disable every tagged control, and it raises the shared
' window-status flag while it works. The size lookup runs a stored procedure over the shared
' connection that CO_sConnOpen prepares. The image receiver depends on CO_TempPicBox having been
' assigned elsewhere first.
Imports System.Data.SqlClient
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Collections = VelveTia.Collections
Imports VelveTia.Collections.Common
Imports System.Resources
Imports VelveTia.Common
Imports VelveTia.Collections.FixedAssets.Enums
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A

Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Shared target of CO_ReceiveImage; one picture box serves the whole application, so the
    ''' latest assignment wins, and it is Nothing until some code sets it.
    ''' </summary>
    Public Shared CO_TempPicBox As PictureBox

    ''' -------------------------------------------------------------------------------------------------
    ''' <summary>
    '''     A/tgp Elastic Windows - Clear Extension Form.
    ''' </summary>
    ''' <remarks>
    '''     Usado en el caso que se requiera limpiar la informacion de la ventana. 
    ''' </remarks>
    ''' <param name="Control">               Entity to clear. </param>
    ''' <param name="DisableTheControlsOnly">if set to <c>true</c> [disable the controls only]. </param>
    ''' -------------------------------------------------------------------------------------------------
    Public Shared Sub CO_ClearExtensionForm(ByVal Control As Windows.Forms.TabPage, Optional ByVal DisableTheControlsOnly As Boolean = True)
        ' A Nothing tab page makes the call do nothing at all, not even opening the connection.
        If Control Is Nothing Then
        Else
            CO_sConnOpen(False)
            Dim myTabControl As New Windows.Forms.TabControl
            If myTabControl Is Nothing Then Exit Sub
            Dim eControl As Windows.Forms.Control
            ' Status changes stay blocked while the fields are cleared; the Finally below puts
            ' back the flag it found even if a control throws.
            Dim CO_bAllow As Boolean = CO_AllowChangeWindowStatus
            CO_AllowChangeWindowStatus = True
            Try
                ' Only direct children of the CO_FieldsPanel container on the tab page are visited;
                ' nested controls are not walked.
                For Each eControl In Control.Controls.Item(CO_FieldsPanel).Controls
                    ' The control named CO_TabControls has its text blanked whether or not it
                    ' carries a Tag.
                    If eControl.Name = CO_TabControls Then eControl.Text = ""
                    ' Only tagged controls are reset or disabled; untagged controls keep their
                    ' value and enabled state.
                    If eControl.Tag Is Nothing = False Then
                        ' Types are compared exactly with Is, so a subclass of a listed type
                        ' matches no branch and keeps its value. Buttons and labels skip the reset
                        ' but are still disabled further down.
                        If eControl.GetType Is GetType(Windows.Forms.Button) = False And eControl.GetType Is GetType(Windows.Forms.Label) = False Then
                            If eControl.GetType Is GetType(Windows.Forms.MaskedTextBox) Then
                                eControl.Text = ""
                            ElseIf eControl.GetType Is GetType(Windows.Forms.ComboBox) Then
                                Dim sComboBox As Windows.Forms.ComboBox
                                sComboBox = eControl
                                sComboBox.Text = ""
                                sComboBox.SelectedItem = Nothing
                                ' Index 0 selects the first item; an empty list is left with
                                ' no selection.
                                If sComboBox.Items.Count > 0 Then sComboBox.SelectedIndex = 0
                            ElseIf eControl.GetType Is GetType(daltaDex.advMultiColumnComboBox) Then
                                Dim sComboBox As daltaDex.advMultiColumnComboBox
                                Dim oLabel As Windows.Forms.Label
                                sComboBox = eControl
                                sComboBox.Text = ""
                                sComboBox.SelectedItem = Nothing
                                If sComboBox.Items.Count > 0 Then sComboBox.SelectedIndex = 0
                                ' The companion label is found by name: CO_Label followed by the
                                ' combo's Tag with CO_AfterName removed, so a Tag of "Code" &
                                ' CO_AfterName looks up CO_Label & "Code". If no such label
                                ' exists, nothing is blanked.
                                oLabel = Control.Controls(CO_FieldsPanel).Controls.Item(CO_Label & Replace(eControl.Tag, CO_AfterName, ""))
                                If oLabel Is Nothing = False Then oLabel.Text = ""
                            ElseIf eControl.GetType Is GetType(daltaDex.advCheckBox) Then
                                ' The check box goes through the shared CO_cCheckBox field, so
                                ' after the loop that field refers to the last tagged advCheckBox
                                ' visited.
                                CO_cCheckBox = eControl
                                CO_cCheckBox.Checked = False
                                CO_cCheckBox.Enabled1 = False
                            ElseIf eControl.GetType Is GetType(Windows.Forms.PictureBox) Then
                                Dim spictureBox As Windows.Forms.PictureBox
                                spictureBox = eControl
                                spictureBox.Image = Nothing
                                spictureBox.BackgroundImage = Nothing
                            ElseIf eControl.GetType Is GetType(DateTimePicker) Then
                                Dim sTemporal As DateTimePicker
                                sTemporal = eControl
                                ' Date pickers cannot be emptied, so they are set to
                                ' CO_FechaDelSistema.
                                sTemporal.Value = CO_FechaDelSistema
                            ElseIf eControl.GetType Is GetType(Windows.Forms.TextBox) Or eControl.GetType.Name = CO_TextBoxListView Then
                                Dim sTemporal As Windows.Forms.TextBox
                                sTemporal = eControl
                                sTemporal.Text = ""
                            ElseIf eControl.GetType Is GetType(Windows.Forms.ListView) Then
                                Dim sListView As Windows.Forms.ListView
                                sListView = eControl
                                sListView.Clear()
                            ElseIf eControl.GetType Is GetType(Windows.Forms.TreeView) Then
                                Dim sTreeView As Windows.Forms.TreeView
                                sTreeView = eControl
                                sTreeView.SelectedNode = Nothing
                                sTreeView.CollapseAll()
                                sTreeView.BackColor = SystemColors.ButtonFace
                            ElseIf eControl.GetType Is GetType(daltaDex.advFiles) Then
                                Dim sAdvFiles As daltaDex.advFiles
                                sAdvFiles = eControl
                                sAdvFiles.Clear()
                                sAdvFiles.BackColor = SystemColors.ButtonFace
                            ElseIf eControl.GetType Is GetType(daltaDex.advDataGridView) Then
                                Dim sdatagridview As Windows.Forms.DataGridView
                                sdatagridview = eControl
                                ' Columns are removed only when the grid has at least one row and
                                ' one column; a grid with no rows keeps its column layout.
                                If sdatagridview.RowCount > 0 And sdatagridview.ColumnCount > 0 Then
                                    sdatagridview.Columns.Clear()
                                    sdatagridview.Refresh()
                                End If
                            ElseIf eControl.GetType Is GetType(daltaDex.advListView) Then
                                Dim sAdvListView As daltaDex.advListView
                                sAdvListView = eControl
                                sAdvListView.Clear()
                            ElseIf eControl.GetType Is GetType(Windows.Forms.TreeView) Then
                                Dim sTreeView As Windows.Forms.TreeView
                                sTreeView = eControl
                                sTreeView.SelectedNode = Nothing
                                sTreeView.CollapseAll()
                                sTreeView.BackColor = SystemColors.ButtonFace
                            ElseIf eControl.GetType Is GetType(daltaDex.advFiles) Then
                                Dim sAdvFiles As daltaDex.advFiles
                                sAdvFiles = eControl
                                sAdvFiles.Clear()
                                sAdvFiles.BackColor = SystemColors.ButtonFace
                            ElseIf eControl.GetType Is GetType(daltaDex.advRichTextBox) Then
                                Dim cAdvRichTextBox As daltaDex.advRichTextBox
                                cAdvRichTextBox = eControl
                                ' Rich text boxes tagged CO_RTF_LinesRoot or CO_RTF_Lines keep
                                ' their text; every other tagged rich text box is blanked.
                                If Not (eControl.Tag = CO_RTF_LinesRoot Or eControl.Tag = CO_RTF_Lines) Then cAdvRichTextBox.Text = ""
                            ElseIf eControl.GetType Is GetType(daltaDex.advHtmlTextBox) Then
                                Dim cAdvHtmlTextBox As daltaDex.advHtmlTextBox = eControl
                                cAdvHtmlTextBox.CleanText()
                            ElseIf eControl.GetType Is GetType(daltaDex.advLinkLabel) Then
                                Dim advLinkLabel As daltaDex.advLinkLabel = eControl
                                ' The link label returns to the CO_Expandir caption and loses its
                                ' links, with CO_DebugWindow called between the two steps.
                                advLinkLabel.Text = CO_Expandir
                                Dim bDebug As Boolean = CO_DebugWindow("CO_ClearExtensionForm", "", "advLinkLabel")
                                advLinkLabel.Links.Clear()
                            End If
                        End If
                        ' With the default True, every tagged control is disabled after its reset,
                        ' including the buttons and labels skipped above. Pass False to clear
                        ' values and leave the enabled state alone.
                        If DisableTheControlsOnly Then
                            eControl.Enabled = False
                        End If
                    End If
                Next
            Catch ex As Exception
                ' An exception ends the loop early: controls after the failing one are neither
                ' reset nor disabled, and the message is logged instead of rethrown.
                CO_advLogging("CO_ClearExtensionForm", "", "", ex.Message)
            Finally
                CO_AllowChangeWindowStatus = CO_bAllow
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Obtiene el tamaño configurado para la columna indicada
    ''' </summary>
    ''' <param name="ColumnsAdditionals">La Columna perteneciente a dicha tabla </param>
    ''' <returns>El tama;o de dicha columna cuando se utiliza en el grid</returns>
    Private Shared Function CO_advGetElasticSize(ByVal ColumnsAdditionals As String) As Integer
        Dim cmdSize As New SqlCommand
        Dim mySQLQuery As String
        Dim DtReader As SqlDataReader = Nothing
        ' The command uses the shared CO_sConn, so CO_sConnOpen is called before it is attached.
        CO_sConnOpen(False)
        Dim ElasticSize As Integer = 0
        cmdSize.Connection = CO_sConn
        Try
            mySQLQuery = "CO_advGet_ElasticSizeColumn"
            ' The column name is trimmed before being passed as @COLUMN, so surrounding spaces do
            ' not affect the lookup.
            cmdSize.Parameters.AddWithValue("@COLUMN", ColumnsAdditionals.Trim)
            cmdSize.CommandType = CommandType.StoredProcedure
            cmdSize.CommandText = mySQLQuery
            ' A timeout of 0 lets the stored procedure run with no time limit.
            cmdSize.CommandTimeout = 0
            DtReader = cmdSize.ExecuteReader
            DtReader.Read()
            ' Only the first field of the first row is used. Val turns non-numeric text into 0,
            ' and CInt rounds, so "120" gives 120. With no rows the size stays 0.
            If DtReader.HasRows Then ElasticSize = CInt(Val(DtReader(0)))
            cmdSize = Nothing
            DtReader.Close()
        Catch ex As Exception
            Dim MyDialog As DialogResult
            ' Failures are reported to the user in a message box instead of being thrown, and the
            ' caller still receives a number.
            MyDialog = MessageBox.Show(ex.Message, "Error obteniendo tamaño de la columna", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The reader is closed here as well, so a failure after ExecuteReader still releases
            ' it.
            If DtReader IsNot Nothing AndAlso Not DtReader.IsClosed Then DtReader.Close()
            ' The result is set in Finally, so both the success and the error path return
            ' ElasticSize, which is 0 unless a row was read.
            CO_advGetElasticSize = ElasticSize
        End Try
    End Function

    Public Shared Sub CO_ReceiveImage(ByVal receivedImage As Image)
        Dim photo As PictureBox
        Try
            ' If CO_TempPicBox is Nothing, setting Image throws and the empty Catch swallows it,
            ' so the image is silently dropped.
            photo = CO_TempPicBox
            photo.Image = receivedImage
            ' The same image object becomes both the foreground and the background image.
            photo.BackgroundImage = receivedImage
        Catch ex As Exception
        End Try
    End Sub

End Class

End Namespace
