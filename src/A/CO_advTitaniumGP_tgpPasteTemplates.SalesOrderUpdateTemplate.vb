' Builds a sales order entry template as one HTML-like text block and puts it on the clipboard
' through CO_HtmlToClipBoard. Before building, it opens the shared connection CO_sConn and runs a
' reader over SOP30200. The text is assembled in a fixed order: a name and version header, a form
' of order header fields, an item grid of 20 rows, then command rows whose numbers match the field
' ids. On any exception, the partly built text, the command, the reader and the query go to
' CO_DataError, and the exception is rethrown.
Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

  '=== GET TEMPLATES SECTION ===


  '--- Get Sales Order Template - Generates and copies HTML template to clipboard for sales order updates
  '--- Retrieves data from master tables and creates a HTML table with form layout for data entry
  Public Shared Sub CO_GetSalesOrderUpdateTemplate()

    ' Declared outside the Try so the Catch block can pass them to CO_DataError; each is still
    ' Nothing if the failure comes before it is assigned.
    Dim cmd As System.Data.SqlClient.SqlCommand
    Dim sRecord As String
    Dim rd As System.Data.SqlClient.SqlDataReader
    Dim sQuery As String

    Try

      cmd = New System.Data.SqlClient.SqlCommand

      '--- Retrieve Customer PO Numbers from the master table - SOP30200 - Sales Order Header
      sQuery = "select PONumber, " & vbCrLf & _
              "'' as CustomerNumber, " & vbCrLf & _
              "'' as UDF3, " & vbCrLf & _
              "'' as Reference, " & vbCrLf & _
              "'' as UDF4, " & vbCrLf & _
              "'' as odbc," & vbCrLf & _
              "'' as UDF5, " & vbCrLf & _
              "'' as PrintingInstructions," & vbCrLf & _
              "'' as WebInstructions," & vbCrLf & _
              "'' as AttentionTo," & vbCrLf & _
              "'' as Comments," & vbCrLf & _
              "'' As SetResetPrices " & vbCrLf & _
              "from SOP30200" & vbCrLf & _
              "where 1=0" & vbCrLf



      ' The command runs on the shared CO_sConn, so the open call has to come before
      ' ExecuteReader. The query's "where 1=0" makes the reader return its column list with no
      ' rows.
      CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(Not False)
      cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
      cmd.CommandType = CommandType.Text
      cmd.CommandText = sQuery
      rd = cmd.ExecuteReader()

      ' Clearing first means a failure later in the build leaves the clipboard empty rather than
      ' holding an earlier template.
      System.Windows.Forms.Clipboard.Clear()

      '--- Setting the header
      sRecord = "Template:Sales Order Save" & If(CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate, "(Template Update)", "") & _
                vbCrLf & "Version:" & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
      '--- Setting the name
      sRecord += vbCrLf
      '--- Setting Table Data Entry Data
      sRecord += vbCrLf & "<table style=""width:100%;"" >"

      '--- Recordset Number
      sRecord += vbCrLf & "<tr name='Page Row'>"
      ' Fields are identified by their numeric id attributes, not their labels. The same numbers
      ' appear as keys in the command rows further down (15 for the PO number, 1717 for the item
      ' number), so renumbering an id means changing the matching command text too.
      sRecord += vbCrLf & "<td align='Right' width='20%'><b>Record Number: *</b></td>"
      sRecord += vbCrLf & "<td align='Left' width='80%'><input type='Text' id='1' required></td>"
      sRecord += vbCrLf & "</tr>"


      '--Sales Order Type **************
      '--- SOP Type
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>Transaction Type (Order/Invoice): </b></td>"
      ' Invoice (value 2) is listed before Order (value 1), so an untouched select submits 2. The
      ' onchange handler FillInvCurrency is defined outside this code.
      sRecord += vbCrLf & "<td align='Left'><select id='2' autosize='False' style='width:128pt;' onchange='FillInvCurrency(this)'>"
      sRecord += vbCrLf & "<option value='2'>Invoice</option>"
      sRecord += vbCrLf & "<option value='1'>Order</option>"
      sRecord += vbCrLf & "</select></td>"
      sRecord += vbCrLf & "</tr>"

      '--- Customer Number
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>Customer Number: </b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='text' id='10' autosize='250' ></td>"
      sRecord += vbCrLf & "</tr>"

      '--- PO Number
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>Invoice ID (32 chars): *</b></td>"
      ' This input has id 1731, and the PO Number input has id 15; the comments above them do not
      ' match these ids, so go by the id values.
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='1731' required></td>"
      sRecord += vbCrLf & "</tr>"

      '--- UDF3
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>PO Number (21 chars): *</b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='15' required></td>"
      sRecord += vbCrLf & "</tr>"

      '--- Reference - (PO Item ?)
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>Reference (30 chars): </b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='16' ></td>"
      sRecord += vbCrLf & "</tr>"

      '--- UDF4
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>UDF 4 (30 chars): </b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='17' ></td>"
      sRecord += vbCrLf & "</tr>"

      '--- ODBC
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>ODBC (15 chars): </b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='18' ></td>"
      sRecord += vbCrLf & "</tr>"

      '--- UDF5
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>UDF 5 (30 chars): </b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='19' ></td>"
      sRecord += vbCrLf & "</tr>"

      '-- PrintingInstructions
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>Printing Instruction (100 chars): </b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='20' ></td>"
      sRecord += vbCrLf & "</tr>"

      '-- WebInstructions
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>Web Instruction (50 chars): </b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='21' ></td>"
      sRecord += vbCrLf & "</tr>"

      '-- Attention To
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>Attention to (50 chars): </b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='22' ></td>"
      sRecord += vbCrLf & "</tr>"

      '-- Comments
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right'><b>Comments (100 chars): </b></td>"
      sRecord += vbCrLf & "<td align='Left'><input type='Text' id='23' ></td>"
      sRecord += vbCrLf & "</tr>"


      '-- Set/Reset Prices
      sRecord += vbCrLf & "<tr name='Page Row'>"
      sRecord += vbCrLf & "<td align='Right' ><b>Reset/Update Prices: </b></td>"
      sRecord += vbCrLf & "<td align='Left'><select id='24' autosize='False' style='width:128pt;' >"
      ' The empty-valued first option means no price choice is submitted until the user picks one:
      ' 2 keeps prices and 1 takes them from the price levels.
      sRecord += vbCrLf & "<option value=''>Select Yes/No Option</option>"
      sRecord += vbCrLf & "<option value='2'>No (Don't Update Prices)</option>"
      sRecord += vbCrLf & "<option value='1'>Yes (From the Price Levels)</option>"
      sRecord += vbCrLf & "</select>"
      sRecord += vbCrLf & "</td>"
      sRecord += vbCrLf & "</tr>"

      ' Closes the header form table; everything after this line is the item grid and the command
      ' list.
      sRecord += vbCrLf & "</table>"

      '--- Setting the footer
      sRecord = sRecord & vbCrLf


      '=== SO Item Details Form Data
      '--- Sales Order - Item Details
      sRecord = sRecord & vbCrLf & "<!--- Style Table Header - DO NOT CHANGE --->"
      ' The header cell ids (1717 through 1754, CommentID1, CommentText1) label the grid columns,
      ' and the widths add up to 96%.
      sRecord = sRecord & vbCrLf & "<tr name='table header' style='font-weight: bold;background-color:#A0A0C0;height: 25px' >"

      ' Column order here must match the input order in each data row below, since the two are
      ' paired only by position (eight cells each).
      sRecord = sRecord & vbCrLf & "<td id='1717' nowrap width='16%' >Item Number *</td>"
      sRecord = sRecord & vbCrLf & "<td id='1718' nowrap width='28%'>Item Description *</td>"
      sRecord = sRecord & vbCrLf & "<td id='1719' nowrap width='6%' >Quantity</td>"
      sRecord = sRecord & vbCrLf & "<td id='1752' nowrap width='6%' >Unit of Measure *</td>"
      sRecord = sRecord & vbCrLf & "<td id='1753' nowrap width='6%' >UnitPrice</td>"

      sRecord = sRecord & vbCrLf & "<td id='1754' nowrap width='10%' >Price</td>"
      sRecord = sRecord & vbCrLf & "<td id='CommentID1' nowrap width='8%' >CommentID</td>"
      sRecord = sRecord & vbCrLf & "<td id='CommentText1' nowrap width='16%' >Comment Text</td>"
      sRecord = sRecord & vbCrLf & "</tr>"




      '--- Styles needs to separated by semicolons.  No colons in style attributes!!

      '--- User Data Entry - Data Entry rows
      For i As Int32 = 1 To 20
        ' Each of the 20 rows repeats the same input names and has no ids, so the rows differ only
        ' by their position.
        sRecord = sRecord & vbCrLf & "<tr name='Page Row'>"
        '--- Extend the width for the last column - 5%
        sRecord = sRecord & vbCrLf & "<td><input name='ItemNumber' type='text' style='border: 1px solid; width: 95% ' )' ></td>"
        sRecord = sRecord & vbCrLf & "<td><input name='ItemDescription' type='text' style='border: 1px solid; width: 95% ' )' ></td>"
        sRecord = sRecord & vbCrLf & "<td><input name='Quantity' type='text' style='border: 1px solid; width: 95% ' )' ></td>"
        sRecord = sRecord & vbCrLf & "<td><input name='UnitOfMeasure' type='text' style='border: 1px solid; width: 95% ' )' ></td>"
        '--- 33 - Unit Price
        sRecord = sRecord & vbCrLf & "<td><input name='UnitPrice' type='text' style='border: 1px solid; width: 40 pt ' )' ></td>"
        '--- Extended Price
        sRecord = sRecord & vbCrLf & "<td><input name='ExtendedPrice' type='text'  width='98' style='border: 1px solid; width: 55 pt ' ></td>"
        sRecord = sRecord & vbCrLf & "<td><input name='CommentID' type='text' style='border: 1px solid; width: 30 pt ' )' ></td>"
        sRecord = sRecord & vbCrLf & "<td><input name='CommentText' type='text' style='border: 1px solid; width: 95% ' )' ></td>"
        sRecord = sRecord & vbCrLf & "</tr>"
      Next

      ' The reader is closed before the command rows are added. Calling Close again in the Catch
      ' block does not fail on a closed SqlDataReader.
      rd.Close()
      ' From here on, cmd is Nothing, so a failure later in the build passes Nothing to
      ' CO_DataError for the command.
      cmd = Nothing

      '--- Add commands
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>Add.Recordset.Start</td></tr>"
      ' Command rows have class 'cmd' and are appended without line breaks. Add.Recordset.Start
      ' opens the sequence, then the SOP recordset is added and existing sales lines are deleted
      ' before any field writes.
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>Add.Recordset.SOP</td></tr>"
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>Delete.Recordset.Salesline</td></tr>"
      ' Each field is written as an Insert on SOP30300 followed by an Update with the same where
      ' clause. The pairs differ only in TSOP_ProcessControl: 1 for the transaction type, 2 for
      ' the batch, 11 for the customer and 15 for the PO number.
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>TransactionType.SOP: Insert ""SOP30300"" where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 1; </td></tr>"
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>TransactionType.SOP:  Update ""SOP30300"" set value = 1 where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 1; </td></tr>"
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>BatchNum:Insert ""SOP30300"" where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 2; </td></tr>"
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>BatchNum:Update ""SOP30300"" set value = 1 where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 2; </td></tr>"
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>Customer:Insert ""SOP30300"" where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 11; </td></tr>"
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>Customer:Update ""SOP30300"" set value = 11 where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 11; </td></tr>"
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>PONumber:Insert ""SOP30300"" where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 15; </td></tr>"
      ' Closes the header-level pairs; the item-level block begins with Header.Body.Start.
      sRecord += "<tr style='height:30px;background-color:#ffc;font-weight: 700;'><td class='cmd'>PONumber:Update ""SOP30300"" set value = 15 where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 15; </td></tr>"


      '=== SO Detail Lines Processing
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>Header.Body.Start</td></tr>"
      ' Add.Recordset.rod0 and End.Recordset.rod0 bracket the per-line commands, namely the item
      ' number write, the customer and PO reads, the macro call and the price level.
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>Add.Recordset.rod0</td></tr>"

      '=== Item Number
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>ITEMNMBR:Insert ""SOP30300"" where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 1717; session sTempKey = @SessionKey; </td></tr>"
      ' The nested replace calls remove CR (chr 13) and LF (chr 10) from the pasted item number
      ' before it is stored.
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>ITEMNMBR:Update ""SOP30300"" set value = replace(replace(@ItemNumber,chr(13),@empty),chr(10),@empty) where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 1717; </td></tr>"
      ' Customer and PO values are read back by TSOP_Key1 (10 and 15) under the same @SessionKey,
      ' matching the customer and PO field ids in the form.
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>Customer: Update ""SOP30200"" set value = (select right(@String(value),len(@String(value))-patindex('%][%', @String(value)))  from SY03300 where TSOP_LineNum = 0 and TSOP_Key1 = 10 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 1 and  TSOP_RowGUID = @SessionKey) </td></tr>"
      sRecord += "<tr style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>PONumber: Update ""SOP30200"" set value = @String(value)  where TSOP_LineNum = 0 and TSOP_Key1 = 15 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_RowGUID = @SessionKey </td></tr>"
      '--- Item Number
      sRecord += "<tr style='height:30px;background - color:#cfc;font - weight: 700;'><td class='cmd'>Run.Dynamics.Macro: ""CO..SOP_InsertCreateLineFromCustomerNumer""; ""[_Parameters]("" & @SessionKey& "","" & ""'Create'"" & "","" & @Company & "","" & @SOPType & "","" & @SOPNumber & "","" & @ITEMNMBR& "","" & ""'ITEMNMBR'"" &"")"" </td></tr>"
      ' Both price level rows carry class vhide and use ProcessControl 29.
      sRecord += "<tr class=""vhide"" style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>PriceLevel:Insert ""SOP30300"" where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 29; session sTempKey = @SessionKey;</td></tr>"
      ' The price level value is the MAX of CUPRCLEV plus a space plus the price cast to
      ' numeric(8,2), with commas and square brackets stripped. Rows are filtered by item, unit of
      ' measure, the customer's first currency from RM00102 and the customer's class from RM00101,
      ' each defaulting to an empty string. When nothing matches, isnull yields @empty.
      sRecord += "<tr class=""vhide"" style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>PriceLevel:Update ""SOP30300"" set value = isnull((select left(PRCLEVEL,charindex(char(93),PRCLEVEL)) from (Select (replace(replace(replace(MAX(CUPRCLEV+CHAR(32)+TRIM(CAST(UPRTBPRI AS numeric(8,2)))),',',''),'[',''),']','')) as PRCLEVEL FROM vwPriceListBreaks WHERE ITEMNMBR = @ItemNumber and CURNCYID = (select ISNULL((SELECT TOP 1 CURNCYID FROM RM00102 c WHERE c.CUSTNMBR = @String(value)),'')) and UOFM = @UNIT and CUSTCLAS = (select isnull((select CUSTCLAS from RM00101 where CUSTNMBR = @String(value)),'')))as PRCLevel),@empty) where TSOP_LineNum = 0 and TSOP_Key1 = 1 and TSOP_Key2 = 0 and TSOP_Key3 = 0 and TSOP_Key4 = 0 and TSOP_Key5 = 0 and TSOP_ProcessControl = 29; session sTempKey = @SessionKey; </td></tr>"
      sRecord += "<tr style='height:30px;background - color:#cfc;font - weight: 700;'><td class='cmd'>End.Recordset.rod0</td></tr>"

      ' End.Table.Data.Entry.Data is the last command row and closes the whole command list.
      sRecord = sRecord & vbCrLf & "<tr  style='height:30px;background - color:#ffc;font - weight: 700;'><td class='cmd'>End.Table.Data.Entry.Data</td></tr>"

      sRecord += "</table>  <hr />"

      ' The completed text is handed over in a single call, so the clipboard only receives a
      ' template that was built all the way to its closing rule.
      CO_HtmlToClipBoard(sRecord)

    Catch ex As Exception
      ' CO_DataError receives whatever sRecord holds at the moment of failure, which may be a
      ' partial template, along with the query text.
      CO_DataError(ex, cmd, sRecord, rd, sQuery)
      ' The reader is Nothing if the failure happened before ExecuteReader; otherwise it is closed
      ' here so the shared connection is not left holding an open reader.
      If rd IsNot Nothing Then rd.Close()
      ' Throw without an argument rethrows the same exception with its original stack trace.
      Throw
    End Try

  End Sub

End Class
End Namespace
