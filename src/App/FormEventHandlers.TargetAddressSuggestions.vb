' Looks up address suggestions for the source address window and lets the user copy one into the
' target address window. LoadSuggestions joins the source fields into one line and sends it to a
' data-service endpoint whose URI and credentials are looked up per client. It then fills a
' single-column grid with one row per suggestion: display text, a detailed tooltip, and an XML
' fragment in the cell Tag. HandleSuggestionCellClick is the grid's click handler. It parses that
' Tag, asks for confirmation, and writes the non-blank fields into the target window, so it
' depends on LoadSuggestions having stored the Tag.
Imports System.Data.Services.Client
Imports daltaDex.MelissaData
Imports System.Xml
Imports System.Net
Imports System.Security
Namespace App
  Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Each failure is shown in one message box together with stepName. Nothing is rethrown, so the
    ''' grid may be left cleared or only partly filled.
    ''' </summary>
    Public Shared Sub LoadSuggestions(ByVal sender As Object, ByVal e As EventArgs)
      ' stepName is updated before each phase so the error message can report how far the method
      ' got.
      Dim stepName As String = ""
      Dim address As String, rowText As String
      Dim grid As daltaDex.advDataGridView
      Dim altStyle As DataGridViewCellStyle
      Dim suggestions As IQueryable(Of AddressCheckEntity)
      Try
        stepName = StringTable.ReadString(799223)
        ' Every source field is trimmed before joining, so stray spaces in the window never reach
        ' the service query.
        address = DictionaryAddIn.SourceAddressWindow.Address1.Value.ToString().Trim() & StringTable.ReadString(108849) &
          DictionaryAddIn.SourceAddressWindow.Address2.Value.ToString().Trim() & StringTable.ReadString(798982) &
          DictionaryAddIn.SourceAddressWindow.City.Value.ToString().Trim() & StringTable.ReadString(798982) &
          DictionaryAddIn.SourceAddressWindow.State.Value.ToString().Trim() & StringTable.ReadString(798982) &
          DictionaryAddIn.SourceAddressWindow.Zip.Value.ToString().Trim() & StringTable.ReadString(798982) &
          DictionaryAddIn.SourceAddressWindow.Country.Value.ToString().Trim()
        ' The endpoint URI, user name and password are three LookupValue2 calls that share the
        ' same second key and DictionaryAddIn.ClientName, so each client can have its own service
        ' settings.
        Dim container As New AddressCheckContainer(New Uri(LookupHandlers.LookupValue2(StringTable.ReadString(799254), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False)))
        With container
          .Credentials = New NetworkCredential(LookupHandlers.LookupValue2(StringTable.ReadString(799261), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False),
                                               LookupHandlers.LookupValue2(StringTable.ReadString(799270), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False).ToString())
        End With
        stepName = StringTable.ReadString(799291)
        altStyle = New DataGridViewCellStyle()
        ' The grid is found by walking four nested Controls collections by name. If any name is
        ' missing, the lookup fails and the Catch block reports it.
        grid = CType(DictionaryAddIn.FirstGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(786431)).Controls(StringTable.ReadString(797808)).Controls(StringTable.ReadString(797844)), daltaDex.advDataGridView)
        ' Rows and columns are both cleared, so each call rebuilds the grid from scratch instead
        ' of adding to earlier results.
        grid.Rows.Clear()
        grid.Columns.Clear()
        grid.Columns.Add(StringTable.ReadString(18631), StringTable.ReadString(799362))
        ' The single column fills the grid minus 10 pixels. For example, a 400-pixel grid gives a
        ' 390-pixel column.
        grid.Columns(0).Width = grid.Width - 10
        grid.RowTemplate.Height = 50
        altStyle.BackColor = Color.FromArgb(235, 248, 252)
        grid.AlternatingRowsDefaultCellStyle = altStyle
        grid.Font = New Font(StringTable.ReadString(17123), 9.0F, FontStyle.Regular)
        grid.RowHeadersVisible = False
        grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        stepName = StringTable.ReadString(18703)
        ' A DataServiceQuery runs only when it is enumerated. Network or service errors therefore
        ' surface in the For Each below, while stepName still holds the value set just before the
        ' loop.
        Dim results As DataServiceQuery(Of AddressCheckEntity) = container.SuggestAddresses(address, 3, 0.0)
        suggestions = From item In results Select item
        stepName = StringTable.ReadString(799408)
        ' Each returned entity becomes exactly one read-only row, added in the order the service
        ' returns them.
        For Each suggestion As AddressCheckEntity In suggestions
          Dim row As New DataGridViewRow()
          stepName = StringTable.ReadString(799441)
          row.CreateCells(grid)
          stepName = StringTable.ReadString(799488)
          ' The Plus4 separator is added only when Plus4 is non-blank, so a result without one
          ' shows just the ZIP code with no dangling separator.
          rowText = suggestion.AddressLine.ToString().Trim() + StringTable.ReadString(87886) + suggestion.City.ToString().Trim() + StringTable.ReadString(798982) +
            suggestion.State.ToString().Trim() + StringTable.ReadString(87886) + suggestion.ZipCode.ToString().Trim() +
            IIf(suggestion.Plus4.ToString().Trim() = "", "", StringTable.ReadString(108101)) + suggestion.Plus4.ToString().Trim() +
            StringTable.ReadString(798982) + suggestion.Country.ToString().Trim()
          row.Cells(0).Value = rowText
          ' The tooltip lists nearly every field of the entity, each value preceded by a
          ' StringTable label. Fields are converted with ToString, so every field is expected to
          ' be non-null.
          Dim tip As String = suggestion.CompanyName.ToString() & StringTable.ReadString(799531) & suggestion.Confidence.ToString().ToString() & StringTable.ReadString(799558) & suggestion.AddressKey.ToString() & StringTable.ReadString(87886)
          tip &= StringTable.ReadString(799585)
          tip = tip & StringTable.ReadString(799642) & suggestion.AddressLine.ToString() & StringTable.ReadString(87886)
          tip = tip & StringTable.ReadString(799671) & suggestion.AddressLine2.ToString() & StringTable.ReadString(799702) & suggestion.AddressTypeCode.ToString()
          tip = tip & StringTable.ReadString(799743) & suggestion.AddressTypeDescription.ToString() & StringTable.ReadString(799798)
          tip = tip & suggestion.CarrierRoute.ToString() & StringTable.ReadString(799833) & suggestion.CBSACode.ToString() & StringTable.ReadString(799858)
          tip = tip & suggestion.CBSADivisionCode.ToString() & StringTable.ReadString(799901) & suggestion.CBSADivisionLevel.ToString() & StringTable.ReadString(87886)
          tip = tip & StringTable.ReadString(799946) & suggestion.CBSADivisionTitle.ToString() & StringTable.ReadString(799989) & suggestion.CBSALevel.ToString() & StringTable.ReadString(87886)
          tip = tip & StringTable.ReadString(800016) & suggestion.CensusBlock.ToString() & StringTable.ReadString(87886)
          tip = tip & StringTable.ReadString(800047) & suggestion.CensusTract.ToString() & StringTable.ReadString(800076) & suggestion.City.ToString() & StringTable.ReadString(800091)
          tip &= StringTable.ReadString(800122)
          tip = tip & suggestion.CongressionalDistrict.ToString() & StringTable.ReadString(800173) & suggestion.Country.ToString() & StringTable.ReadString(800194)
          tip = tip & suggestion.CountyFips.ToString() & StringTable.ReadString(800221) & suggestion.CountyName.ToString() & StringTable.ReadString(800250)
          tip = tip & suggestion.DeliveryPointCheckDigit.ToString() & StringTable.ReadString(800309) & suggestion.DeliveryPointCode.ToString() & StringTable.ReadString(87886)
          tip = tip & StringTable.ReadString(800354) & suggestion.Latitude.ToString() & StringTable.ReadString(800375) & suggestion.Longitude.ToString() & StringTable.ReadString(800400)
          tip = tip & suggestion.PlaceCode.ToString() & StringTable.ReadString(800427) & suggestion.PlaceName.ToString() & StringTable.ReadString(800454) & suggestion.Plus4.ToString()
          tip = tip & StringTable.ReadString(800471) & suggestion.PrivateMailbox.ToString() & StringTable.ReadString(800510) & suggestion.Results.ToString() & StringTable.ReadString(87886)
          tip = tip & StringTable.ReadString(800531) & suggestion.State.ToString() & StringTable.ReadString(800546) & suggestion.Suite.ToString() & StringTable.ReadString(800563)
          tip = tip & suggestion.TimeZoneCode.ToString() & StringTable.ReadString(800600) & suggestion.TimeZoneName.ToString() & StringTable.ReadString(800635)
          tip = tip & suggestion.Unrecognized.ToString() & StringTable.ReadString(800666) & suggestion.Urbanization.ToString() & StringTable.ReadString(800697)
          tip &= suggestion.ZipCode
          ' Trim removes any leading or trailing whitespace from the finished tooltip.
          row.Cells(0).ToolTipText = tip.Trim()
          ' Each value is passed through SecurityElement.Escape so that characters such as &, <
          ' and > cannot break the markup. HandleSuggestionCellClick later loads this Tag as XML
          ' and reads its child elements by name.
          row.Cells(0).Tag = StringTable.ReadString(800718) & SecurityElement.Escape(suggestion.AddressLine.ToString().Trim()) & StringTable.ReadString(800769) &
            SecurityElement.Escape(suggestion.AddressLine2.ToString().Trim()) & StringTable.ReadString(800826) & SecurityElement.Escape(suggestion.City.ToString().Trim()) & StringTable.ReadString(800869) &
            SecurityElement.Escape(suggestion.State.ToString().Trim()) & StringTable.ReadString(800898) & SecurityElement.Escape(suggestion.ZipCode.ToString().Trim()) & If(suggestion.Plus4.ToString().Trim() = "", "", StringTable.ReadString(108101)) &
            SecurityElement.Escape(suggestion.Plus4.ToString().Trim()) & StringTable.ReadString(800933) & SecurityElement.Escape(suggestion.Country.ToString().Trim()) & StringTable.ReadString(800972)
          row.Cells(0).ReadOnly = True
          ' This per-row height of 60 overrides the RowTemplate height of 50 set above.
          row.Height = 60
          Dim rowIndex As Integer = grid.Rows.Add(row)
          row = Nothing
        Next
      Catch ex As Exception
        ' The message joins the exception text with the last recorded stepName.
        Dim OK = DictionaryAddIn.ShowMessage(StringTable.ReadString(797930) & ex.Message & StringTable.ReadString(87886) & stepName, StringTable.ReadString(801019), 0, 0, "", Nothing, StringTable.ReadString(12546))
      End Try
    End Sub

    ''' <summary>
    ''' The sender must be the suggestions grid, because its Rows are reached through late binding.
    ''' A click on a row that LoadSuggestions did not fill carries no usable Tag.
    ''' </summary>
    Public Shared Sub HandleSuggestionCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
      Try
        ' A header cell gives RowIndex or ColumnIndex -1.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        Dim cellData As Object
        ' The Tag holds the escaped XML fragment built in LoadSuggestions.
        cellData = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag
        Dim doc As New XmlDocument()
        ' With no resolver, loading the Tag never fetches external DTDs or entities.
        doc.XmlResolver = Nothing
        ' An empty or a DBNull Tag is ignored silently.
        If cellData Is Nothing OrElse cellData.GetType() Is GetType(DBNull) Then
          Return
        End If
        ' If the Tag is not well-formed XML, the assignment throws and the Catch block shows the
        ' parse error.
        doc.InnerXml = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag
        Dim root As XmlNode = doc.DocumentElement
        ' The prompt shows the current target address and then the suggested one. An indexer name
        ' with no matching child element returns Nothing, and the resulting exception is caught
        ' below.
        If MessageBox.Show(StringTable.ReadString(798879) & DictionaryAddIn.TargetAddressWindow.Address1.Value.Trim() & StringTable.ReadString(87886) &
            If(DictionaryAddIn.TargetAddressWindow.Address2.Value.Trim() = "", "", DictionaryAddIn.TargetAddressWindow.Address2.Value.Trim() & StringTable.ReadString(87886)) &
            DictionaryAddIn.TargetAddressWindow.City.Value.Trim() & StringTable.ReadString(798982) &
            DictionaryAddIn.TargetAddressWindow.State.Value.Trim() & StringTable.ReadString(798982) &
            DictionaryAddIn.TargetAddressWindow.Zip.Value.Trim() & StringTable.ReadString(798982) &
            DictionaryAddIn.TargetAddressWindow.Country.Value.Trim() & StringTable.ReadString(798987) &
            root(StringTable.ReadString(799000)).InnerText.Trim() & StringTable.ReadString(87886) &
            If(root(StringTable.ReadString(799023)).InnerText.Trim() = "", "", root(StringTable.ReadString(799023)).InnerText.Trim() & StringTable.ReadString(87886)) &
            root(StringTable.ReadString(90844)).InnerText.Trim() & StringTable.ReadString(798982) &
            root(StringTable.ReadString(90890)).InnerText.Trim() & StringTable.ReadString(798982) &
            root(StringTable.ReadString(90940)).InnerText.Trim() & StringTable.ReadString(798982) &
            root(StringTable.ReadString(90996)).InnerText.Trim(),
            StringTable.ReadString(799048), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
          ' Both No and Cancel leave the target window unchanged. No is the default button, so
          ' pressing Enter also declines.
          Return
        End If
        ' Only non-blank suggestion fields overwrite the target. For example, a suggestion with an
        ' empty second address line keeps the target's existing Address2 value.
        If root(StringTable.ReadString(799000)).InnerText.Trim() <> "" Then DictionaryAddIn.TargetAddressWindow.Address1.Value = root(StringTable.ReadString(799000)).InnerText
        If root(StringTable.ReadString(799023)).InnerText.Trim() <> "" Then DictionaryAddIn.TargetAddressWindow.Address2.Value = root(StringTable.ReadString(799023)).InnerText
        If root(StringTable.ReadString(90844)).InnerText.Trim() <> "" Then DictionaryAddIn.TargetAddressWindow.City.Value = root(StringTable.ReadString(90844)).InnerText
        If root(StringTable.ReadString(90890)).InnerText.Trim() <> "" Then DictionaryAddIn.TargetAddressWindow.State.Value = root(StringTable.ReadString(90890)).InnerText
        If root(StringTable.ReadString(90940)).InnerText.Trim() <> "" Then DictionaryAddIn.TargetAddressWindow.Zip.Value = root(StringTable.ReadString(90940)).InnerText
        If root(StringTable.ReadString(90996)).InnerText.Trim() <> "" Then DictionaryAddIn.TargetAddressWindow.Country.Value = root(StringTable.ReadString(90996)).InnerText
        ' IsChanged is set after any confirmed selection, even one where every suggested field was
        ' blank and nothing was copied.
        DictionaryAddIn.TargetAddressWindow.IsChanged = True
      Catch ex As Exception
        ' Any failure, including a parse error or a missing element, is reported with the
        ' exception text and the handler then returns.
        Dim OK = DictionaryAddIn.ShowMessage(StringTable.ReadString(801066) & ex.Message, StringTable.ReadString(801151), 0, 0, "", Nothing, StringTable.ReadString(12546))
      End Try
    End Sub
  End Class
End Namespace
