' Builds HTML template markup for four windows and passes each finished string to
' CO_HtmlToClipBoard so it can be pasted elsewhere. Each public CO_Get method stands alone and
' follows the same steps. It clears the clipboard, then writes an HTML comment naming the window
' and the running assembly's version. Next it appends one or two tables, where every tgp attribute
' takes its value from the shared CO_ColString or CO_ColNumeric field, and finally it hands the
' text off in a single call. Those shared fields are read at the moment of each call, so whatever
' they hold then is exactly what appears in the copied markup, and any exception is rethrown to
' the caller unchanged.
Imports GP = Microsoft.Dexterity.Applications
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates
#Region "Global"
    ''' <summary>
    ''' Spliced in as the value of nearly every tgp attribute in these templates, at both table and
    ''' cell level. It is Public Shared, so it holds one value for the whole process, and any code
    ''' may reassign it between template calls. Each change shows up in every later template.
    ''' </summary>
    Public Shared CO_ColString As String
    ''' <summary>
    ''' Used only by the Employee Attendance Maintenance template: once as the table-level tgptype
    ''' of its second table, and as the tgpname value of its twelve numeric rows. It shares one
    ''' process-wide value with any other code that sets it.
    ''' </summary>
    Public Shared CO_ColNumeric As String
    Public Shared CO_ColDate As String
    Private Shared CO_sHTMCelBegin As String
#End Region
#Region "Internet Address Window"

    ''' <summary>
    ''' Produces a single header table of ten label-only rows and no field rows. The window name
    ''' comes from CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress, so it follows that constant
    ''' wherever it is defined.
    ''' </summary>
    Public Shared Sub CO_GetInternetAddressTemplate()
        Dim CO_HTM As String
        Try
            ' Clearing happens before any markup is built. If building the string or the final
            ' hand-off throws, the clipboard is left empty rather than still holding a template
            ' copied for some earlier window.
            Clipboard.Clear()
            CO_HTM = "<!--" + "Window_" + CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress + "_Version_" + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + "-->" + vbCrLf
            ' Attribute values are appended with no quotes added here. Any quoting or delimiting
            ' that the value needs has to come from the content of CO_ColString itself, and the
            ' space before tgpcontrol is the only separator written between the two attributes.
            CO_HTM = CO_HTM + "<table tgptype=" + CO_ColString + " tgpcontrol=" + CO_ColString + ">" + vbCrLf
            ' Each header row carries one attribute named after the setting it stands for, plus
            ' one cell with a readable label. No value cell is written for any of these ten rows.
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>TGP NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgppkeyname=" + CO_ColString + "><td>PKEY NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpwindow=" + CO_ColString + "><td>GP WINDOW</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpgroupname=" + CO_ColString + "><td>GP GROUP FIELD NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgptablename=" + CO_ColString + "><td>TABLE NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgptablekeyname=" + CO_ColString + "><td>TABLE KEY NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpsqllink=" + CO_ColString + "><td>SQL LINK</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpsqlset=" + CO_ColString + "><td>SQL SET</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpsqlwhere=" + CO_ColString + "><td>SQL WHERE</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpmainmodule=" + CO_ColString + "><td>GP Main Module</td></tr>" + vbCrLf
            ' Every row and the closing tag end in vbCrLf, so in the copied text each header row
            ' sits on its own line after the version comment.
            CO_HTM = CO_HTM + "</table>" + vbCrLf
            ' The string is passed on only once it is complete, so nothing reaches
            ' CO_HtmlToClipBoard partway through the build.
            CO_HtmlToClipBoard(CO_HTM)
        Catch
            ' A bare Throw rethrows the original exception with its stack trace intact. The Try
            ' block adds no handling of its own, and it exists only as the frame for this rethrow.
            Throw
        End Try
    End Sub

#End Region
#Region "Fixed Asset General Information"

    ''' <summary>
    ''' Emits the same ten-row header table as the Internet Address template, followed by a second
    ''' table with one row per window field. Unlike the other three methods, it takes the window
    ''' name in the header comment from a string literal rather than from a constant on
    ''' CO_advTitaniumGP_TitaniumGP.
    ''' </summary>
    Public Shared Sub CO_GetAssetGeneralTemplate()
        Dim CO_HTM As String
        Try
            Clipboard.Clear()
            ' Because this name is a literal, renaming a window constant elsewhere leaves this
            ' header unchanged. Any change to the window name must be made on this line.
            CO_HTM = "<!--" + "Window_" + "tgpFS_AM_FAI_GeneralTabWin" + "_Version_" + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + "-->" + vbCrLf
            CO_HTM = CO_HTM + "<table tgptype=" + CO_ColString + " tgpcontrol=" + CO_ColString + ">" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>TGP NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgppkeyname=" + CO_ColString + "><td>PKEY NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpwindow=" + CO_ColString + "><td>GP WINDOW</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpgroupname=" + CO_ColString + "><td>GP GROUP FIELD NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgptablename=" + CO_ColString + "><td>TABLE NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgptablekeyname=" + CO_ColString + "><td>TABLE KEY NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpsqllink=" + CO_ColString + "><td>SQL LINK</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpsqlset=" + CO_ColString + "><td>SQL SET</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpsqlwhere=" + CO_ColString + "><td>SQL WHERE</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpmainmodule=" + CO_ColString + "><td>GP Main Module</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "</table>" + vbCrLf
            ' The field table opens with the same two table-level attributes as the header table.
            ' The header table is closed on the line just above, so the two tables are siblings in
            ' the output, not nested.
            CO_HTM = CO_HTM + "<table tgptype=" + CO_ColString + " tgpcontrol=" + CO_ColString + ">" + vbCrLf
            ' Each field row is built from five statements: a label cell, three data cells and the
            ' closing tag. No vbCrLf is added until </tr>, so in the copied text each field
            ' appears as one line of markup.
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>ASSET ID</td>"
            ' All five attributes of each data cell take CO_ColString. The runs of tabs and spaces
            ' between them are inside the string literals, so they are copied into the output
            ' exactly as written. The first data cell holds a numeric token for this row.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1183</td>"
            ' The second data cell holds a name token. The attribute text is identical across all
            ' three cells, so a cell's meaning rests only on its position within the row.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_ass_ID</td>"
            ' This row leaves its third cell empty, but still emits the cell with its full
            ' attribute set, so every field row keeps exactly three data cells after the label.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + "></td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>ASSET CLASS ID</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">2125</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_CLS_ID</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + "></td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>ASSET DESCRIPTION</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1937</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">ASSETDESC</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + "></td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>ASSET TYPE</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1182</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_ass_typ</td>"
            ' Here the third cell is filled, unlike in the three rows above it. Across the table,
            ' which of the three cells is empty differs from row to row, and the empty ones are
            ' still written out.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FAAssetType</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>ASSET SERIAL NUM</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1450</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_ass_ser_num</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FAAssetSerialNumber</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>ASSET MODEL NUM</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1447</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_ass_model_num</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FAAssetModelNumber</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>ASSET OWNER</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1519</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_ass_own</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FABOOK_OWNER</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>ASSET SHORT DESCRIPTION</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1936</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_shrt_ent</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">SHRTDESC</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>DATE CREATED</td>"
            ' DATE CREATED fills only the middle cell (DEX_ROW_TS), leaving the first and third
            ' cells empty. It is the only row in this table with two empty cells.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + "></td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">DEX_ROW_TS</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + "></td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>ACTIVE</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1328</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_actv</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">CHECKBOX5</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>IN SERVICE DATE</td>"
            ' IN SERVICE DATE leaves its first cell empty but fills the other two, the reverse of
            ' the rows near the top that leave the third cell empty.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + "></td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_Service</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">DATE7</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>LOCATION</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1946</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_LOC_ID</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FALoc</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>QUANTITY</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">2141</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_QTY</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">QTY</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>UNIT OF MEASURE</td>"
            ' The same UOFM token is written into all three data cells of this row.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">UOFM</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">UOFM</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">UOFM</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>SERIAL NUMBER</td>"
            ' These first two cells repeat the ASSET SERIAL NUM row above (1450 and
            ' fa_ass_ser_num), and only the third cell differs (STRING6 against
            ' FAAssetSerialNumber). The first two cells alone therefore do not tell these two rows
            ' apart; the label or the third cell does.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1450</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_ass_ser_num</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">STRING6</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>BULK ID</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">2622</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_bulk_id</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">BULK_ID</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>WARRANTY EXPIRATION DATE</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">2779</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_warr_expirat_date</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">DATE1</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>BOOK</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1691</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_BOOK_ID</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FABOOK</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>USEFUL LIFE YRS</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1713</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_bk_lif</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_BOOK_LIFE</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td># OF PERIODS</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1714</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_bk_lif_per</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_BOOK_LIFE_PERIODS</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>PERCENT TO DEPRECIATE AT YR END</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">2497</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FABkDeprPcyYrEnd</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FABkDeprDcyYrBreakFlgMarker</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>MID MONTH CONVENTION</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">1170</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_bk_conv</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">CHECKBOX6</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>FISCAL YR ENDS</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">2359</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_co_fsc_end_dt2</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">COMBOBOX56</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>MID MONTH CONVENTION DATE</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">4374</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">PROFILES_ID</td>"
            ' The second cell here holds PROFILES_ID, and the third holds MIDMON. As in every row,
            ' the label cell is written independently of the tokens, so editing one does not
            ' change the other.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">MIDMON</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>TAG ID</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">2685</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_tag_id</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FATAG</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>LOCATION CODE</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">2531</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">fa_loc_cde</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">STRING45</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            ' "Custom" TGP code
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>War Exp date</td>"
            ' These last two rows use the same five-statement shape and attribute set as the
            ' standard rows above them. They differ only in their label text and cell tokens.
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">4484</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_ASS_EXTENDED_WARRANTY</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">TXTWARRCEXP</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>Assign to Dept</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "											tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">4485</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">FA_ASS_DEPT</td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "												tgptable=" + CO_ColString + "	 tgptablealias=" + CO_ColString + "	tgptype=" + CO_ColString + "	tgpcontrol=" + CO_ColString + ">STRING7</td>"
            CO_HTM = CO_HTM + "</tr>" + vbCrLf

            ' New field rows must be inserted above this line. Anything appended after it falls
            ' outside the field table, between its close and the clipboard hand-off.
            CO_HTM = CO_HTM + "</table>" + vbCrLf
            ' The finished text holds the header comment, the header table and the field table, in
            ' that order.
            CO_HtmlToClipBoard(CO_HTM)
        Catch
            ' The clipboard was cleared at the start, so an exception rethrown here leaves it
            ' empty.
            Throw
        End Try
    End Sub

#End Region
#Region "Attendance Transaction Entry"

    ''' <summary>
    ''' Emits one table of three rows and no field table. Compared with the Internet Address header,
    ''' it drops the key, table and SQL rows, and its window row carries a value cell that holds the
    ''' window name.
    ''' </summary>
    Public Shared Sub CO_GetAttendanceTransactionTemplate()
        Dim CO_HTM As String
        Try
            Clipboard.Clear()
            ' The window name comes from CO_advTitaniumGP_TitaniumGP.CO_sWNAttendanceTransaction
            ' and is read again two lines below, so both places always show the same name.
            CO_HTM = "<!--" + "Window_" + CO_advTitaniumGP_TitaniumGP.CO_sWNAttendanceTransaction + "_Version_" + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + "-->" + vbCrLf
            CO_HTM = CO_HTM + "<table tgptype=" + CO_ColString + " tgpcontrol=" + CO_ColString + ">" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>TGP NAME</td></tr>" + vbCrLf
            ' This row is left open on purpose. The next statement appends the value cell and the
            ' closing </tr> with CRLF, and only then does the row end. The label here is "GP
            ' Window " with a trailing space, unlike the uppercase "GP WINDOW" in the ten-row
            ' header.
            CO_HTM = CO_HTM + "<tr tgpwindow=" + CO_ColString + "><td>GP Window </td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "	tgpvalue=" + CO_ColString + ">" + CO_advTitaniumGP_TitaniumGP.CO_sWNAttendanceTransaction + "</td></tr>" + vbCrLf
            ' GP Main Module is written as a label-only row with no value cell, as it is in the
            ' ten-row header.
            CO_HTM = CO_HTM + "<tr tgpmainmodule=" + CO_ColString + "><td>GP Main Module</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "</table>" + vbCrLf
            ' Only one table is closed before the hand-off, so this template is the shortest of
            ' the four.
            CO_HtmlToClipBoard(CO_HTM)
        Catch
            Throw
        End Try
    End Sub

#End Region
#Region "Employee Attendance Maintenance"

    ''' <summary>
    ''' Starts with the same three-row header table as the Attendance Transaction template, with the
    ''' window name drawn from CO_sWNEmployeeAttendanceMaint. A second table then follows with
    ''' fifteen label-only rows, which carry no data cells, unlike the asset field table.
    ''' </summary>
    Public Shared Sub CO_GetEmployeeAttendanceMaintTemplate()
        Dim CO_HTM As String
        Try
            Clipboard.Clear()
            ' The constant used here is also the value placed in the window row two lines below,
            ' so the header comment and that cell cannot drift apart.
            CO_HTM = "<!--" + "Window_" + CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint + "_Version_" + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + "-->" + vbCrLf
            CO_HTM = CO_HTM + "<table tgptype=" + CO_ColString + " tgpcontrol=" + CO_ColString + ">" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>TGP NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpwindow=" + CO_ColString + "><td>GP Window </td>"
            CO_HTM = CO_HTM + "<td tgpfield=" + CO_ColString + "	tgpvalue=" + CO_ColString + ">" + CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeAttendanceMaint + "</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpmainmodule=" + CO_ColString + "><td>GP Main Module</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "</table>" + vbCrLf
            ' The table-level tgptype takes CO_ColNumeric here, while tgpcontrol stays on
            ' CO_ColString. This is the only table in these templates whose tgptype does not come
            ' from CO_ColString.
            CO_HTM = CO_HTM + "<table tgptype=" + CO_ColNumeric + " tgpcontrol=" + CO_ColString + ">" + vbCrLf

            ' Each row declares its kind through the value of tgpname. EMPLOYEE NUMBER, NAME and
            ' RTP PAY TYPE take CO_ColString, and the other twelve rows take CO_ColNumeric. If the
            ' two fields hold the same text, the rows can no longer be told apart by that
            ' attribute.
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>EMPLOYEE NUMBER</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>NAME</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>AVG TIME PER DAY</td></tr>" + vbCrLf
            ' RTP PAY TYPE uses CO_ColString even though it sits among numeric rows. Changing its
            ' type, or moving rows around it, changes the sequence of attribute values in the
            ' output, not just the order of labels.
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColString + "><td>RTP PAY TYPE</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>REG UNITS</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>REG HOURLY RATE</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>FLAT AMOUNT</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>ADDITIONAL AMOUNT</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>COST PER UNIT</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>OT1 HOURLY RATE</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>OT2 HOURLY RATE</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>OT1 UNIT</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>OT2 UNIT</td></tr>" + vbCrLf
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>OT BASE HOURLY RATE</td></tr>" + vbCrLf
            ' This is the last numeric row. New rows must go above the closing table tag on the
            ' next statement, with CO_ColString or CO_ColNumeric chosen for tgpname to match the
            ' kind of value the row stands for.
            CO_HTM = CO_HTM + "<tr tgpname=" + CO_ColNumeric + "><td>NUM BASE UNITS</td></tr>" + vbCrLf

            CO_HTM = CO_HTM + "</table>" + vbCrLf
            ' Both tables are complete before this call, so the clipboard receives the header
            ' comment, the three-row header table and the fifteen-row table in one string.
            CO_HtmlToClipBoard(CO_HTM)
        Catch
            ' As in the other templates, the original exception reaches the caller unchanged after
            ' the clipboard has already been cleared.
            Throw
        End Try
    End Sub

#End Region

End Class
End Namespace
