Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' A's paste: a paste handler reads rows copied from a spreadsheet and writes them to the company;
''' one that finds nothing to paste offers the template dialog, and on Yes its template routine
''' puts the window's column table on the clipboard.
''' </summary>
Public Class APasteTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        _db = db
    End Sub

    <Fact>
    Public Sub ItemClassPasteCreatesAClassForEachRowCopiedFromASpreadsheet()
        Dim company As String = Microsoft.Dexterity.Bridge.HostSettings.Value("IntercompanyId")
        Dim messages As New List(Of String)
        Try
            AFormsTests.OnWindowThread(Sub()
                               A.CO_advTitaniumGP_TitaniumGP.CO_sConn = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True
                               ' as a spreadsheet puts a header and two rows on the clipboard: each row ends in CRLF
                               Clipboard.SetText("Class ID" & vbTab & "DESCRIPTN" & vbTab & "U of M" & vbCrLf &
                                                 "METAL" & vbTab & "Metals" & vbTab & "Each" & vbCrLf &
                                                 "PACK" & vbTab & "Boxes" & vbTab & "Box" & vbCrLf)
                               Dim answer As New Timer With {.Interval = 100}
                               AddHandler answer.Tick, Sub()
                                                           Dim shown = A.CO_advTitaniumGP_TitaniumGP.CO_advMessageFrm
                                                           If shown IsNot Nothing AndAlso shown.Visible Then
                                                               messages.Add(shown.CO_Header & " | " & shown.CO_Message)
                                                               shown.Close()
                                                           End If
                                                       End Sub
                               answer.Start()
                               Try
                                   A.CO_advTitaniumGP_tgpPaste.CO_ItemClassPaste(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmItemClass, EventArgs.Empty)
                               Finally
                                   answer.Stop()
                                   A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False
                               End Try
                           End Sub)

            Assert.Equal({"Successfully Created  | 2 Item Class(es)"}, messages)
            Using c = _db.Open(company), cmd As New SqlCommand("SELECT CLASSID, DESCRIPTN, UOFM FROM tglItemClass ORDER BY CLASSID", c)
                Dim rows As New List(Of String)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        rows.Add(r(0).ToString() & "/" & r(1).ToString() & "/" & r(2).ToString())
                    End While
                End Using
                Assert.Equal({"METAL/Metals/Each", "PACK/Boxes/Box"}, rows)
            End Using
        Finally
            For Each c As SqlConnection In {A.CO_advTitaniumGP_TitaniumGP.CO_sConn, A.CO_advTitaniumGP_TitaniumGP.CO_sCon1, A.CO_advTitaniumGP_TitaniumGP.CO_sCon2}
                If c IsNot Nothing Then c.Close()
            Next
            A.CO_advTitaniumGP_TitaniumGP.CO_sConn = New SqlConnection
            A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = New SqlConnection
            A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = New SqlConnection
        End Try
    End Sub

    <Fact>
    Public Sub ReceivingsPasteAddsTheRowsToTheWindowsReceiptAndShowsItAgain()
        Dim company As String = Microsoft.Dexterity.Bridge.HostSettings.Value("IntercompanyId")
        Dim window = A.CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow
        Dim messages As New List(Of String)
        ' as the host does, saving clears the window
        Dim save As EventHandler = Sub()
                                       window.PopType.Clear()
                                       window.PopReceiptNumber.Clear()
                                   End Sub
        AddHandler window.SaveButton.ClickAfterOriginal, save
        Try
            AFormsTests.OnWindowThread(Sub()
                               A.CO_advTitaniumGP_TitaniumGP.CO_sConn = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True
                               window.PopType.Value = 1
                               window.PopReceiptNumber.Value = "RCT1001"
                               window.VendorId.Value = "ACETRAVE0001"
                               Clipboard.SetText("Item" & vbTab & "Quantity" & vbTab & "Unit Cost" & vbCrLf &
                                                 "100XLG" & vbTab & "2" & vbTab & "12.50" & vbCrLf &
                                                 "128 SDRAM" & vbTab & "5" & vbTab & "40" & vbCrLf)
                               Dim answer As New Timer With {.Interval = 100}
                               AddHandler answer.Tick, Sub()
                                                           Dim shown = A.CO_advTitaniumGP_TitaniumGP.CO_advMessageFrm
                                                           If shown IsNot Nothing AndAlso shown.Visible Then
                                                               messages.Add(shown.CO_Header & " | " & shown.CO_Message)
                                                               shown.Close()
                                                           End If
                                                       End Sub
                               answer.Start()
                               Try
                                   A.CO_advTitaniumGP_tgpPaste.CO_ReceivingsEntryPaste(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmReceivings, EventArgs.Empty)
                               Finally
                                   answer.Stop()
                                   A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False
                               End Try
                           End Sub)

            Assert.True(messages.Count = 0, String.Join(" ~ ", messages))
            Assert.Equal(1S, window.PopType.Value)
            Assert.Equal("RCT1001", window.PopReceiptNumber.Value)
            Using c = _db.Open(company), cmd As New SqlCommand("SELECT ITEMNMBR, UNITCOST FROM POP10310 WHERE POPRCTNM = @Receipt ORDER BY RCPTLNNM", c)
                cmd.Parameters.AddWithValue("@Receipt", "RCT1001")
                Dim rows As New List(Of String)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        rows.Add(r(0).ToString() & "/" & CDec(r(1)).ToString("0.##", Globalization.CultureInfo.InvariantCulture))
                    End While
                End Using
                Assert.Equal({"100XLG/12.5", "128 SDRAM/40"}, rows)
            End Using
        Finally
            RemoveHandler window.SaveButton.ClickAfterOriginal, save
            window.PopType.Clear()
            window.PopReceiptNumber.Clear()
            window.VendorId.Clear()
            For Each c As SqlConnection In {A.CO_advTitaniumGP_TitaniumGP.CO_sConn, A.CO_advTitaniumGP_TitaniumGP.CO_sCon1, A.CO_advTitaniumGP_TitaniumGP.CO_sCon2}
                If c IsNot Nothing Then c.Close()
            Next
            A.CO_advTitaniumGP_TitaniumGP.CO_sConn = New SqlConnection
            A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = New SqlConnection
            A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = New SqlConnection
        End Try
    End Sub

    <Fact>
    Public Sub JournalEntryPasteWithAnEmptyClipboardOffersTheTemplateAndPutsItOnTheClipboard()
        AFormsTests.OnWindowThread(Sub()
                           A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                           A.CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                           Clipboard.Clear()
                           Dim offered As Boolean = False
                           Dim answer As New Timer With {.Interval = 100}
                           AddHandler answer.Tick, Sub()
                                                       Dim dialog = A.CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm
                                                       If dialog IsNot Nothing AndAlso dialog.Visible Then
                                                           answer.Stop()
                                                           offered = True
                                                           dialog.CO_btnYes.PerformClick()
                                                       End If
                                                   End Sub
                           answer.Start()

                           A.CO_advTitaniumGP_tgpPaste.CO_JEntryPaste(Nothing, EventArgs.Empty)
                           answer.Stop()

                           Assert.True(offered)
                           Assert.Contains("GL Journal Entry", Clipboard.GetText())
                       End Sub)
    End Sub

    <Fact>
    Public Sub UnmatchedColumnsNamesEachPastedHeaderThatMapsToNoKnownColumn()
        ' The handlers rename the columns they recognise; the others keep their default names.
        Dim pasted As New Data.DataTable
        For Each name As String In {"ITEMNMBR", "Column2", "QUANTITY", "Column4", "Column5", "Column6", "Column7"}
            pasted.Columns.Add(name)
        Next
        pasted.Rows.Add("Item Number", "Colour", "Qty", "", "", "", "")

        Dim report As String = A.CO_advTitaniumGP_tgpPaste.CO_UnmatchedColumns(pasted, {"ITEMNMBR", "QUANTITY"})

        Assert.Equal("Columns Column 2 COLOUR,  not imported", report)
        Assert.Equal("", A.CO_advTitaniumGP_tgpPaste.CO_UnmatchedColumns(pasted, {"ITEMNMBR", "Column2", "QUANTITY"}))
    End Sub

    <Fact>
    Public Sub ClipboardRowsBecomeATableWithTheHeaderAsItsFirstRow()
        AFormsTests.OnWindowThread(Sub()
                           A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                           A.CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                           Clipboard.SetText("CLASSID" & vbTab & "DESCRIPTN" & vbCrLf & "FINISHED" & vbTab & "Finished goods" & vbCrLf & vbTab)
                           Dim table As New Data.DataTable

                           Assert.True(A.CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(table))

                           ' the row of empty cells is dropped, and the LF of each CRLF leaves the cells
                           Assert.Equal(2, table.Columns.Count)
                           Assert.Equal(2, table.Rows.Count)
                           Assert.Equal("CLASSID", table.Rows(0)(0))
                           Assert.Equal("FINISHED", table.Rows(1)(0))
                           Assert.Equal("Finished goods", table.Rows(1)(1))
                       End Sub)
    End Sub

    <Fact>
    Public Sub ItemClassPasteReadsTheRowsAndRefusesWhileTheHostWindowHasUnsavedChanges()
        ' Run as the host runs the menu item, with its form as sender. The insert itself goes to the
        ' database; the part of the path before it runs here: the rows are read from the clipboard
        ' (no template offer) and the host window is consulted.
        AFormsTests.OnWindowThread(Sub()
                           A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                           A.CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                           A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True
                           A.CO_advTitaniumGP_TitaniumGP.CO_tnItemClassWindow.IsChanged = True
                           Clipboard.SetText("CLASSID" & vbTab & "DESCRIPTN" & vbCrLf & "FINISHED" & vbTab & "Finished goods" & vbCrLf & "RAW" & vbTab & "Raw material")
                           Dim header As String = Nothing
                           Dim answer As New Timer With {.Interval = 100}
                           AddHandler answer.Tick, Sub()
                                                       Dim template = A.CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm
                                                       If template IsNot Nothing AndAlso template.Visible Then
                                                           answer.Stop()
                                                           header = "template offered"
                                                           template.Close()
                                                       End If
                                                       Dim message = A.CO_advTitaniumGP_TitaniumGP.CO_advMessageFrm
                                                       If message IsNot Nothing AndAlso message.Visible Then
                                                           answer.Stop()
                                                           header = message.CO_Header
                                                           message.Close()
                                                       End If
                                                   End Sub
                           answer.Start()
                           Try
                               A.CO_advTitaniumGP_tgpPaste.CO_ItemClassPaste(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmItemClass, EventArgs.Empty)
                           Finally
                               answer.Stop()
                               A.CO_advTitaniumGP_TitaniumGP.CO_tnItemClassWindow.IsChanged = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False
                           End Try

                           Assert.Equal("Save / Discard", header)
                           Assert.Contains("FINISHED", Clipboard.GetText())
                       End Sub)
    End Sub

End Class
