Imports System.XML
Imports System.Environment
Imports System.Net.Mail
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports System.Data.SqlClient
Imports System
Imports System.Math
Imports System.Threading
Imports System.Security.AccessControl
Imports advTitaniumGP.advMsgBox
Imports System.Globalization

Namespace App
    Friend Partial Class ClickHandlers

        Public Shared Sub ImportJournal(sender As System.Object, e As System.EventArgs)

            Dim cbRemembered As New SqlCommand
            Dim reader As SqlDataReader
            Dim SqlText As String
            Dim strText As String
            Dim ds As New DataTable
            Dim ColName As String
            Dim RowCount As Integer
            Dim NewC As String
            Dim JEtype As Boolean = False
            Dim JEdc As Boolean = False
            Dim NumEntity As Integer
            Dim Col As Integer = 0
            Dim CtlCount As Integer = 0
            Dim resultMessage As String
            Dim Quantity As Integer = 0
            Dim TimeNow As DateTime = Now
            Dim StopWatchTime As DateTime = Now
            Dim EplsedTime As TimeSpan
            Dim strMsg As String
            Dim strLine As String = ""
            Dim TimeStart As DateTime
            Dim ts As TimeSpan
            Dim JournalEntryInUse As String
            Dim ValuesFound As Boolean = False
            Dim Account As Boolean = False
            Dim Batch As Boolean = False
            Dim DebitCredit As Boolean = False
            Dim Amount As Boolean = False
            Dim Desc As Boolean = False
            Dim DefVendor As Boolean = False
            Dim DefCustomer As Boolean = False
            Dim DocType As Boolean = False
            Dim DocDate As Boolean = False
            Dim DocNum As Boolean = False
            Dim DebitAmt As Boolean = False
            Dim CreditAmt As Boolean = False
            Dim FoundDescCode As Boolean = False
            Dim FoundTransDate As Boolean = False
            Dim FoundRef As Boolean = False
            Dim FoundSourceDoc As Boolean = False
            Dim WaitForm As New WaitSplash
            Dim VqtyF, ValueQtyF As Decimal
            Dim Vals_ProjID, Vals_CostCat, Vals_Position, Vals_Text4, Vals_Text5 As String
            Dim Vals_Num As Integer
            Dim StringToNumFound As Boolean
            Dim ValueDateTime As Date
            Dim Vqty As Integer
            Dim Vsub As Integer
            Dim AALineSeq As Integer
            Dim SplashThread As New System.Threading.Thread(Sub()
                                                            End Sub)

            If Not LookupHandlers.PasteClipboardIntoTable(ds) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(2794623), StringTable.ReadString(2794871), 0, 4, 16) = 6 Then
                    ClipboardReporter.BuildFullReport()
                End If
            ElseIf DictionaryAddIn.HasErrors And Not DictionaryAddIn.IsProcessing Then
                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Else
                DictionaryAddIn.CurrentBounds.Left = 0
                DictionaryAddIn.CurrentBounds.Top = 0
                DictionaryAddIn.CurrentBounds.Right = 0
                DictionaryAddIn.CurrentBounds.Bottom = 0
                DictionaryAddIn.GetWindowRect(DictionaryAddIn.FindWindowByTitle(DictionaryAddIn.MessageKey48), DictionaryAddIn.CurrentBounds)
                ColName = DictionaryAddIn.TransactionEntryWindow.BatchNumber.Value.ToString().Trim()
                RowCount = DictionaryAddIn.TransactionEntryWindow.JournalEntry.Value
                JEtype = DictionaryAddIn.TransactionEntryWindow.LocalIntercompany.Value
                NumEntity = 0

                For Quantity = 0 To ds.Columns.Count - 1
                    If StringTable.ReadString(913249).Contains(CStr(LookupHandlers.ExtractAlphanumericToken(ds.Rows(0)(Quantity).ToString()))) And CStr(LookupHandlers.ExtractAlphanumericToken(ds.Rows(0)(Quantity).ToString())).Length > 2 Then
                        NumEntity = 1
                    End If
                Next

                If NumEntity = 0 Then
                    If DictionaryAddIn.TransactionEntryWindow.Reference.Value.Trim() = "" Or DictionaryAddIn.TransactionEntryWindow.SourceDocument.Value.Trim() = "" Or DictionaryAddIn.TransactionEntryWindow.JournalEntry.Value < 1 Then
                        Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(2794916), StringTable.ReadString(2795200), 0, 16, StringTable.ReadString(1154356), System.Drawing.Color.Gold, StringTable.ReadString(12546))
                        Exit Sub
                    End If
                    DictionaryAddIn.EnsureConnected(False)
                    SqlText = StringTable.ReadString(2795289) & RowCount.ToString()
                    cbRemembered.Connection = DictionaryAddIn.Connection
                    cbRemembered.CommandType = CommandType.Text
                    cbRemembered.CommandText = SqlText
                    cbRemembered.CommandTimeout = 60
                    reader = cbRemembered.ExecuteReader()
                    reader.Read()
                    If Not reader.HasRows Then
                        Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(2795368), StringTable.ReadString(2794871), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        reader.Close()
                        Exit Sub
                    End If
                    reader.Close()
                End If

                SqlText = StringTable.ReadString(2795540) & RowCount.ToString()
                cbRemembered.Connection = DictionaryAddIn.Connection
                cbRemembered.CommandType = CommandType.Text
                cbRemembered.CommandText = SqlText
                cbRemembered.CommandTimeout = 60
                reader = cbRemembered.ExecuteReader()
                reader.Read()
                If reader.HasRows Then
                    If System.Windows.Forms.MessageBox.Show(StringTable.ReadString(2795619), StringTable.ReadString(2794871), System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes Then
                        reader.Close()
                        Exit Sub
                    End If
                End If
                reader.Close()

                Dim FoundAccountCol As Boolean = False
                Dim FoundAmountCol As Boolean = False
                Dim FoundCreditCol As Boolean = False
                Dim FoundDebitCol As Boolean = False
                Dim FoundDescCol As Boolean = False
                Dim FoundRefCol As Boolean = False

                Dim Headings(50) As String, HeadingLengths(50) As Integer, ColNames(50) As String
                Headings(0) = StringTable.ReadString(787492)
                Headings(1) = StringTable.ReadString(786975)
                Headings(2) = StringTable.ReadString(787007)
                Headings(3) = StringTable.ReadString(786992)
                Headings(4) = StringTable.ReadString(2795740)
                Headings(5) = StringTable.ReadString(2795757)
                Headings(6) = StringTable.ReadString(106183)
                Headings(7) = StringTable.ReadString(1982759)
                Headings(8) = StringTable.ReadString(2795774)
                Headings(9) = StringTable.ReadString(2795791)
                Headings(10) = StringTable.ReadString(2795808)
                Headings(11) = StringTable.ReadString(2795825)
                Headings(12) = StringTable.ReadString(2795842)
                Headings(13) = StringTable.ReadString(2795859)
                Headings(14) = StringTable.ReadString(2795880)
                Headings(15) = StringTable.ReadString(2795899)
                Headings(16) = StringTable.ReadString(916180)
                Headings(17) = StringTable.ReadString(2795916)
                Headings(18) = StringTable.ReadString(1154591)
                Headings(19) = StringTable.ReadString(787761)
                Headings(20) = StringTable.ReadString(1320041)
                Headings(21) = StringTable.ReadString(1320058)
                Headings(22) = StringTable.ReadString(916379)
                Headings(23) = StringTable.ReadString(1320075)
                Headings(24) = StringTable.ReadString(1320092)
                Headings(25) = StringTable.ReadString(1320109)
                Headings(26) = StringTable.ReadString(1320126)
                Headings(27) = StringTable.ReadString(1320143)
                Headings(28) = StringTable.ReadString(1320160)
                Headings(29) = StringTable.ReadString(1320177)
                Headings(30) = StringTable.ReadString(1320194)
                Headings(31) = StringTable.ReadString(1320211)
                Headings(32) = StringTable.ReadString(1320228)
                Headings(33) = StringTable.ReadString(1320245)
                Headings(34) = StringTable.ReadString(916354)
                Headings(35) = StringTable.ReadString(888720)
                Headings(36) = StringTable.ReadString(888739)
                Headings(37) = StringTable.ReadString(888758)
                Headings(38) = StringTable.ReadString(888777)
                Headings(39) = StringTable.ReadString(888796)
                Headings(40) = StringTable.ReadString(2795939)
                Headings(41) = StringTable.ReadString(1320364)
                Headings(42) = StringTable.ReadString(2795948)
                Headings(43) = StringTable.ReadString(1124328)
                Headings(44) = StringTable.ReadString(2795971)
                Headings(45) = StringTable.ReadString(2795988)
                Headings(46) = StringTable.ReadString(2796003)
                Headings(47) = StringTable.ReadString(2796016)
                Headings(48) = StringTable.ReadString(2796027)
                Headings(49) = StringTable.ReadString(916642)
                Headings(50) = StringTable.ReadString(916681)

                ColNames(0) = StringTable.ReadString(95057)
                ColNames(1) = StringTable.ReadString(107892)
                ColNames(2) = StringTable.ReadString(107892)
                ColNames(3) = StringTable.ReadString(107892)
                ColNames(4) = StringTable.ReadString(107892)
                ColNames(5) = StringTable.ReadString(107892)
                ColNames(6) = StringTable.ReadString(95057)
                ColNames(7) = StringTable.ReadString(95057)
                ColNames(8) = StringTable.ReadString(95057)
                ColNames(9) = StringTable.ReadString(95057)
                ColNames(10) = StringTable.ReadString(95057)
                ColNames(11) = StringTable.ReadString(95057)
                ColNames(12) = StringTable.ReadString(107892)
                ColNames(13) = StringTable.ReadString(107892)
                ColNames(14) = StringTable.ReadString(95057)
                ColNames(15) = StringTable.ReadString(95057)
                ColNames(16) = StringTable.ReadString(107892)
                ColNames(17) = StringTable.ReadString(95057)
                ColNames(18) = StringTable.ReadString(107705)
                ColNames(19) = StringTable.ReadString(95057)
                ColNames(20) = StringTable.ReadString(107892)
                ColNames(21) = StringTable.ReadString(95057)
                ColNames(22) = StringTable.ReadString(107705)
                ColNames(23) = StringTable.ReadString(107705)
                ColNames(24) = StringTable.ReadString(95057)
                ColNames(25) = StringTable.ReadString(95057)
                ColNames(26) = StringTable.ReadString(107892)
                ColNames(27) = StringTable.ReadString(107892)
                ColNames(28) = StringTable.ReadString(107892)
                ColNames(29) = StringTable.ReadString(107892)
                ColNames(30) = StringTable.ReadString(107892)
                ColNames(31) = StringTable.ReadString(107892)
                ColNames(32) = StringTable.ReadString(107892)
                ColNames(33) = StringTable.ReadString(107705)
                ColNames(34) = StringTable.ReadString(107892)
                ColNames(35) = StringTable.ReadString(95057)
                ColNames(36) = StringTable.ReadString(95057)
                ColNames(37) = StringTable.ReadString(95057)
                ColNames(38) = StringTable.ReadString(95057)
                ColNames(39) = StringTable.ReadString(95057)
                ColNames(40) = StringTable.ReadString(95057)
                ColNames(41) = StringTable.ReadString(95057)
                ColNames(42) = StringTable.ReadString(95057)
                ColNames(43) = StringTable.ReadString(107705)
                ColNames(44) = StringTable.ReadString(107705)
                ColNames(45) = StringTable.ReadString(107892)
                ColNames(46) = StringTable.ReadString(107892)
                ColNames(47) = StringTable.ReadString(95057)
                ColNames(48) = StringTable.ReadString(95057)
                ColNames(49) = StringTable.ReadString(95057)
                ColNames(50) = StringTable.ReadString(95057)

                HeadingLengths(0) = 15
                HeadingLengths(1) = 4
                HeadingLengths(2) = 21
                HeadingLengths(3) = 4
                HeadingLengths(4) = 21
                HeadingLengths(5) = 21
                HeadingLengths(6) = 75
                HeadingLengths(7) = 30
                HeadingLengths(8) = 20
                HeadingLengths(9) = 20
                HeadingLengths(10) = 30
                HeadingLengths(11) = 64
                HeadingLengths(12) = 2
                HeadingLengths(13) = 4
                HeadingLengths(14) = 30
                HeadingLengths(15) = 15
                HeadingLengths(16) = 21
                HeadingLengths(17) = 75
                HeadingLengths(18) = 16
                HeadingLengths(19) = 15
                HeadingLengths(20) = 21
                HeadingLengths(21) = 15
                HeadingLengths(22) = 16
                HeadingLengths(23) = 16
                HeadingLengths(24) = 30
                HeadingLengths(25) = 50
                HeadingLengths(26) = 2
                HeadingLengths(27) = 2
                HeadingLengths(28) = 21
                HeadingLengths(29) = 2
                HeadingLengths(30) = 2
                HeadingLengths(31) = 2
                HeadingLengths(32) = 2
                HeadingLengths(33) = 16
                HeadingLengths(34) = 2
                HeadingLengths(35) = 50
                HeadingLengths(36) = 50
                HeadingLengths(37) = 50
                HeadingLengths(38) = 8000
                HeadingLengths(39) = 8000
                HeadingLengths(40) = 5
                HeadingLengths(41) = 30
                HeadingLengths(42) = 5
                HeadingLengths(43) = 18
                HeadingLengths(44) = 18
                HeadingLengths(45) = 21
                HeadingLengths(46) = 21
                HeadingLengths(47) = 8000
                HeadingLengths(48) = 11
                HeadingLengths(49) = 30
                HeadingLengths(50) = 30

                Dim DVCCodeF(17) As Object
                Dim DVItemsF(17) As Object
                Dim HeadingsDVF(17) As Object
                DVCCodeF(0) = StringTable.ReadString(1701305)
                DVCCodeF(1) = StringTable.ReadString(1701322)
                DVCCodeF(2) = StringTable.ReadString(2796044)
                DVCCodeF(3) = StringTable.ReadString(106183)
                DVCCodeF(4) = StringTable.ReadString(786992)
                DVCCodeF(5) = StringTable.ReadString(1319967)
                DVCCodeF(6) = StringTable.ReadString(922042)
                DVCCodeF(7) = StringTable.ReadString(788076)
                DVCCodeF(8) = StringTable.ReadString(788093)
                DVCCodeF(9) = StringTable.ReadString(2796069)
                DVCCodeF(10) = StringTable.ReadString(2796100)
                DVCCodeF(11) = StringTable.ReadString(2796133)
                DVCCodeF(12) = StringTable.ReadString(2796166)
                DVCCodeF(13) = StringTable.ReadString(2796187)
                DVCCodeF(14) = StringTable.ReadString(2796210)
                DVCCodeF(15) = StringTable.ReadString(2796243)
                DVCCodeF(16) = StringTable.ReadString(2796278)
                DVCCodeF(17) = StringTable.ReadString(2796317)
                DVItemsF(0) = 21
                DVItemsF(1) = 9
                DVItemsF(2) = 2
                DVItemsF(3) = 75
                DVItemsF(4) = 2
                DVItemsF(5) = 31
                DVItemsF(6) = 8000
                DVItemsF(7) = 31
                DVItemsF(8) = 31
                DVItemsF(9) = 21
                DVItemsF(10) = 2
                DVItemsF(11) = 16
                DVItemsF(12) = 2
                DVItemsF(13) = 2
                DVItemsF(14) = 2
                DVItemsF(15) = 2
                DVItemsF(16) = 2
                DVItemsF(17) = 31
                HeadingsDVF(0) = StringTable.ReadString(107892)
                HeadingsDVF(1) = StringTable.ReadString(107892)
                HeadingsDVF(2) = StringTable.ReadString(107892)
                HeadingsDVF(3) = StringTable.ReadString(95057)
                HeadingsDVF(4) = StringTable.ReadString(107892)
                HeadingsDVF(5) = StringTable.ReadString(95057)
                HeadingsDVF(6) = StringTable.ReadString(95057)
                HeadingsDVF(7) = StringTable.ReadString(95057)
                HeadingsDVF(8) = StringTable.ReadString(95057)
                HeadingsDVF(9) = StringTable.ReadString(107892)
                HeadingsDVF(10) = StringTable.ReadString(1461669)
                HeadingsDVF(11) = StringTable.ReadString(107705)
                HeadingsDVF(12) = StringTable.ReadString(95057)
                HeadingsDVF(13) = StringTable.ReadString(95057)
                HeadingsDVF(14) = StringTable.ReadString(107892)
                HeadingsDVF(15) = StringTable.ReadString(107892)
                HeadingsDVF(16) = StringTable.ReadString(107892)
                HeadingsDVF(17) = StringTable.ReadString(95057)

                Try
                    ds.Columns.Add(StringTable.ReadString(2796332), System.Type.GetType(StringTable.ReadString(2796345))).SetOrdinal(0)
                    Dim ZeroAmountRows As Boolean
                    Dim ImportChoice As Integer

                    For Quantity = 0 To ds.Columns.Count - 1
                        NewC = CStr(LookupHandlers.ExtractAlphanumericToken(ds.Rows(0)(Quantity).ToString()))
                        If StringTable.ReadString(2796372).Contains(NewC) And NewC.Length > 1 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795939)
                        ElseIf StringTable.ReadString(913249).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(787492)
                        ElseIf StringTable.ReadString(2796459).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(786975)
                        ElseIf StringTable.ReadString(2796546).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1124328)
                        ElseIf StringTable.ReadString(2796615).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795971)
                        ElseIf StringTable.ReadString(2796666).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795988)
                        ElseIf StringTable.ReadString(2796719).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796003)
                        ElseIf StringTable.ReadString(2796736).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796016)
                        ElseIf StringTable.ReadString(2796779).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(787007)
                        ElseIf StringTable.ReadString(2796828).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(786992)
                        ElseIf StringTable.ReadString(2796875).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795740)
                            FoundDebitCol = True
                        ElseIf StringTable.ReadString(2796988).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795757)
                            FoundCreditCol = True
                        ElseIf StringTable.ReadString(2797083).Contains(NewC) And NewC.Length > 1 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320351)
                            FoundAmountCol = True
                        ElseIf StringTable.ReadString(2797130).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(106183)
                            FoundAccountCol = True
                        ElseIf StringTable.ReadString(2797304).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1982759)
                            FoundDescCol = True
                        ElseIf StringTable.ReadString(2797409).Contains(NewC) And NewC.Length > 1 Or NewC.Length = 3 And NewC = StringTable.ReadString(2797549) Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320364)
                            FoundRefCol = True
                        ElseIf StringTable.ReadString(2797556).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795774)
                        ElseIf StringTable.ReadString(2797629).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795791)
                        ElseIf StringTable.ReadString(2797704).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795808)
                        ElseIf StringTable.ReadString(2797767).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795825)
                        ElseIf StringTable.ReadString(2797834).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795842)
                        ElseIf StringTable.ReadString(2797949).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795859)
                        ElseIf StringTable.ReadString(2798028).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795880)
                        ElseIf StringTable.ReadString(2798174).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795899)
                        ElseIf StringTable.ReadString(920617).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(916180)
                        ElseIf StringTable.ReadString(2798221).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2795916)
                        ElseIf StringTable.ReadString(1154850).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1154591)
                        ElseIf StringTable.ReadString(921003).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(787761)
                        ElseIf StringTable.ReadString(1393355).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320041)
                        ElseIf StringTable.ReadString(1393404).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320058)
                        ElseIf StringTable.ReadString(1156828).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(916379)
                        ElseIf StringTable.ReadString(1393449).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320075)
                        ElseIf StringTable.ReadString(1393498).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320092)
                        ElseIf StringTable.ReadString(1393565).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320109)
                        ElseIf StringTable.ReadString(1393626).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320126)
                        ElseIf StringTable.ReadString(2798284).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320143)
                        ElseIf StringTable.ReadString(1393774).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320160)
                        ElseIf StringTable.ReadString(1393823).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320177)
                        ElseIf StringTable.ReadString(1393892).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320194)
                        ElseIf StringTable.ReadString(2798383).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320211)
                        ElseIf StringTable.ReadString(1394022).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320228)
                        ElseIf StringTable.ReadString(2798444).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320245)
                        ElseIf StringTable.ReadString(921327).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(916354)
                        ElseIf StringTable.ReadString(1157050).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(888720)
                        ElseIf StringTable.ReadString(1157141).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(888739)
                        ElseIf StringTable.ReadString(1157232).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(888758)
                        ElseIf StringTable.ReadString(1157323).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(888777)
                        ElseIf StringTable.ReadString(1157414).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(888796)
                        ElseIf StringTable.ReadString(2798483).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796027)
                        ElseIf StringTable.ReadString(2798556).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(916642)
                        ElseIf StringTable.ReadString(2798655).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(916681)
                        ElseIf StringTable.ReadString(2798756).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1701305)
                        ElseIf StringTable.ReadString(2798777).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(1701322)
                        ElseIf StringTable.ReadString(2798896).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796044)
                        ElseIf StringTable.ReadString(2798925).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2799034)
                        ElseIf StringTable.ReadString(2799053).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796317)
                        ElseIf StringTable.ReadString(2799072).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(788076)
                        ElseIf StringTable.ReadString(2799135).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(788093)
                        ElseIf StringTable.ReadString(2799441).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796069)
                        ElseIf StringTable.ReadString(2799609).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796100)
                        ElseIf StringTable.ReadString(2799767).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796133)
                        ElseIf StringTable.ReadString(2799925).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796166)
                        ElseIf StringTable.ReadString(2800046).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796187)
                        ElseIf StringTable.ReadString(2800186).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796210)
                        ElseIf StringTable.ReadString(2800223).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796243)
                        ElseIf StringTable.ReadString(2800363).Contains(NewC) And NewC.Length > 2 Then
                            ds.Columns(Quantity).ColumnName = StringTable.ReadString(2796278)
                        End If
                    Next

                    If Not FoundRefCol And FoundDescCol And NumEntity = 0 Then
                        For Quantity = 0 To ds.Columns.Count - 1
                            If StringTable.ReadString(2800482).Contains(CStr(LookupHandlers.ExtractAlphanumericToken(ds.Rows(0)(Quantity).ToString()))) Then
                                ds.Columns(Quantity).ColumnName = StringTable.ReadString(1320364)
                                FoundRefCol = True
                            End If
                        Next
                    End If

                    If DictionaryAddIn.IsProcessing Then
                        If ds.Columns.IndexOf(StringTable.ReadString(2795939)) <> -1 Then
                            Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(2800577), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                            Exit Sub
                        End If
                    End If
                    If ds.Columns.IndexOf(StringTable.ReadString(1701305)) <> -1 Then
                        JEdc = True
                    End If

                    For Quantity = 0 To Headings.Length - 1
                        If ds.Columns.IndexOf(Headings(Quantity)) = -1 Then
                            ds.Columns.Add(Headings(Quantity))
                        End If
                    Next
                    For Quantity = 0 To DVCCodeF.Length - 1
                        If ds.Columns.IndexOf(DVCCodeF(Quantity)) = -1 Then
                            ds.Columns.Add(DVCCodeF(Quantity))
                        End If
                    Next

                    If Not (FoundAccountCol And (FoundAmountCol Or FoundCreditCol Or FoundDebitCol)) Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(2800862), StringTable.ReadString(2794871), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Exit Sub
                    End If

                    ZeroAmountRows = False
                    ImportChoice = System.Windows.Forms.DialogResult.No
                    For Quantity = 1 To ds.Rows.Count - 1
                        If ds.Rows(Quantity)(StringTable.ReadString(106183)).ToString().Trim() <> "" And LookupHandlers.FormatAmount2(ds.Rows(Quantity)(StringTable.ReadString(2795757)).ToString(), StringTable.ReadString(13378), 2) = StringTable.ReadString(2801080) And LookupHandlers.FormatAmount2(ds.Rows(Quantity)(StringTable.ReadString(2795740)).ToString(), StringTable.ReadString(13378), 2) = StringTable.ReadString(2801080) Then
                            ZeroAmountRows = True
                        End If
                    Next
                    If ZeroAmountRows Then
                        ImportChoice = System.Windows.Forms.MessageBox.Show(StringTable.ReadString(2801089), StringTable.ReadString(2801251), System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button1)
                        If ImportChoice = System.Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If

                    If NumEntity = 0 Then
                        DictionaryAddIn.TransactionEntryWindow.SaveButton.RunValidate()
                    End If

                    cbRemembered.Connection = DictionaryAddIn.Connection
                    cbRemembered.CommandType = CommandType.Text
                    TimeStart = Now
                    DictionaryAddIn.StatusText = ""
                    If Not DictionaryAddIn.UseDexWarnings And ds.Rows.Count > 20 And LookupHandlers.LookupValue2(StringTable.ReadString(1706733), DictionaryAddIn.MessageKey48, DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                        SplashThread = New System.Threading.Thread(New ThreadStart(AddressOf StartMainForm))
                        SplashThread.SetApartmentState(ApartmentState.STA)
                        SplashThread.IsBackground = True
                        SplashThread.Start()
                    End If
                    ts = Now - TimeStart
                    DictionaryAddIn.StatusText = StringTable.ReadString(1713829) & ts.Duration().ToString() & StringTable.ReadString(12139)
                    System.Windows.Forms.Application.DoEvents()

                    SqlText = StringTable.ReadString(2801300)
                    SqlText += StringTable.ReadString(2801407)
                    SqlText += StringTable.ReadString(1707033)
                    SqlText += StringTable.ReadString(2801532)
                    SqlText += StringTable.ReadString(2804466)
                    strText = StringTable.ReadString(2805874)
                    For HeadingIndex As Integer = 0 To Headings.Length - 1
                        strText = strText & Headings(HeadingIndex).ToString().Trim() & StringTable.ReadString(798982)
                    Next
                    strText = Mid(strText, 1, Len(strText) - 2) & StringTable.ReadString(928945)
                    strLine = ""

                    For RowIndex As Integer = 1 To ds.Rows.Count - 1
                        ts = Now - TimeStart
                        DictionaryAddIn.StatusText = RowIndex.ToString() & StringTable.ReadString(1713860) & ds.Rows.Count.ToString() & StringTable.ReadString(12134) & ts.Duration().ToString() & StringTable.ReadString(12139)
                        System.Windows.Forms.Application.DoEvents()

                        If (ImportChoice = System.Windows.Forms.DialogResult.No And ds.Rows(RowIndex)(StringTable.ReadString(106183)).ToString().Trim() <> "") Or (ImportChoice = System.Windows.Forms.DialogResult.Yes And ds.Rows(RowIndex)(StringTable.ReadString(106183)).ToString().Trim() <> "" And Not (ds.Rows(RowIndex)(StringTable.ReadString(106183)).ToString().Trim() <> "" And LookupHandlers.FormatAmount2(ds.Rows(RowIndex)(StringTable.ReadString(2795757)).ToString(), StringTable.ReadString(13378), 2) = StringTable.ReadString(2801080) And LookupHandlers.FormatAmount2(ds.Rows(RowIndex)(StringTable.ReadString(2795740)).ToString(), StringTable.ReadString(13378), 2) = StringTable.ReadString(2801080))) Then
                            Vsub = 0
                            SqlText += strText
                            If ds.Rows(RowIndex)(StringTable.ReadString(787492)).ToString().Trim() <> "" And (ds.Rows(RowIndex)(StringTable.ReadString(786975)).ToString().Trim() = "" Or ds.Rows(RowIndex)(StringTable.ReadString(786975)).ToString().Trim() <> strLine) Then
                                Col += 1
                                CtlCount = 0
                            End If
                            strLine = ds.Rows(RowIndex)(StringTable.ReadString(786975)).ToString().Trim()
                            SqlText = SqlText & Right(StringTable.ReadString(123825) & LTrim(RTrim(Str(Col))), 7) & StringTable.ReadString(2805963)
                            CtlCount += 16384
                            ds.Rows(RowIndex)(StringTable.ReadString(787007)) = CtlCount
                            If ds.Rows(RowIndex)(StringTable.ReadString(2795939)).ToString().Trim() <> "" And ds.Rows(RowIndex)(StringTable.ReadString(2795939)).ToString().Trim() <> DictionaryAddIn.DatabaseName.Trim() And Not JEtype Then
                                DictionaryAddIn.ShowMessage(StringTable.ReadString(2805976), StringTable.ReadString(2806160), 0, 0, "", System.Drawing.Color.Gold, StringTable.ReadString(12546))
                                Exit Sub
                            End If
                            If Not Val(LookupHandlers.FormatAmount2(ds.Rows(RowIndex)(StringTable.ReadString(2795757)).ToString(), StringTable.ReadString(13378), 2)) = 0 And Not Val(LookupHandlers.FormatAmount2(ds.Rows(RowIndex)(StringTable.ReadString(2795740)).ToString(), StringTable.ReadString(13378), 2)) = 0 Then
                                ds.Rows(RowIndex).SetColumnError(2, StringTable.ReadString(2806213))
                                ds.Rows(RowIndex).SetColumnError(3, StringTable.ReadString(2806213))
                            End If

                            For FieldIndex As Integer = 0 To Headings.Length - 1
                                If Headings(FieldIndex) = StringTable.ReadString(787492) And ds.Rows(RowIndex)(Headings(FieldIndex)).ToString().ToUpper().Trim() = "" Then
                                    ds.Rows(RowIndex)(Headings(FieldIndex)) = ColName
                                End If
                                If Headings(FieldIndex) = StringTable.ReadString(2795988) Then
                                    Select Case ds.Rows(RowIndex)(Headings(FieldIndex)).ToString().ToUpper().Trim()
                                        Case StringTable.ReadString(883791), StringTable.ReadString(1855309), "", StringTable.ReadString(13378)
                                            ds.Rows(RowIndex)(Headings(FieldIndex)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(866810), StringTable.ReadString(2806296), StringTable.ReadString(13381)
                                            ds.Rows(RowIndex)(Headings(FieldIndex)) = StringTable.ReadString(13381)
                                        Case Else
                                            ds.Rows(RowIndex)(Headings(FieldIndex)) = StringTable.ReadString(13378)
                                    End Select
                                End If
                                If Headings(FieldIndex) = StringTable.ReadString(786975) Then
                                    If NumEntity = 1 Then
                                        ds.Rows(RowIndex)(Headings(FieldIndex)) = StringTable.ReadString(13378)
                                    Else
                                        ds.Rows(RowIndex)(Headings(FieldIndex)) = RowCount.ToString()
                                    End If
                                End If
                                If Not JEtype Then
                                    Select Case Headings(FieldIndex)
                                        Case StringTable.ReadString(106183)
                                            ds.Rows(RowIndex)(Headings(FieldIndex)) = LookupHandlers.LookupAccountNumber(CStr(IIf(IsDBNull(ds.Rows(RowIndex)(Headings(FieldIndex))), "", ds.Rows(RowIndex)(Headings(FieldIndex)))), "")
                                    End Select
                                End If
                                If ColNames(FieldIndex) = StringTable.ReadString(107892) Then
                                    SqlText = SqlText + LookupHandlers.FormatAmount2(ds.Rows(RowIndex)(Headings(FieldIndex)).ToString().Trim(), StringTable.ReadString(13378), 2) + StringTable.ReadString(798982)
                                ElseIf ColNames(FieldIndex) = StringTable.ReadString(107705) Then
                                    Dim DateText As String = ""
                                    If IsDate(ds.Rows(RowIndex)(Headings(FieldIndex)).ToString().Trim()) Then
                                        Dim ParsedDate As DateTime = CDate(ds.Rows(RowIndex)(Headings(FieldIndex)).ToString().Trim())
                                        DateText = ParsedDate.ToString(StringTable.ReadString(841573), CultureInfo.InvariantCulture)
                                    End If
                                    SqlText = SqlText & If(ds.Rows(RowIndex)(Headings(FieldIndex)).ToString().Trim() = "", StringTable.ReadString(2806354), StringTable.ReadString(2806315) & DateText & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                                Else
                                    SqlText = SqlText & If(ds.Rows(RowIndex)(Headings(FieldIndex)).ToString().Trim() = "", StringTable.ReadString(841538), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(ds.Rows(RowIndex)(Headings(FieldIndex)).ToString().Trim(), HeadingLengths(FieldIndex), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                                End If
                            Next
                            SqlText = Mid(SqlText, 1, Len(SqlText) - 2) & StringTable.ReadString(794957)
                        End If

                        If JEdc Then
                            Account = False
                            Batch = False
                            DebitCredit = False
                            Amount = False
                            Desc = False
                            DefVendor = False
                            DefCustomer = False
                            DocType = False
                            DocDate = False
                            DocNum = False
                            DebitAmt = False
                            CreditAmt = False
                            FoundDescCode = False
                            FoundTransDate = False
                            FoundRef = False
                            FoundSourceDoc = False
                            VqtyF = 0
                            ValueQtyF = 0
                            Vals_ProjID = ""
                            Vals_CostCat = ""
                            Vals_Position = ""
                            Vals_Text4 = ""
                            Vals_Text5 = ""
                            Vals_Num = 0
                            StringToNumFound = False
                            ValueDateTime = CDate(StringTable.ReadString(95327))
                            Vqty = 0
                            For ColIndex As Integer = 0 To ds.Columns.Count - 1
                                AALineSeq = CtlCount
                                JournalEntryInUse = ds.Columns(ColIndex).ColumnName.ToString().Replace(StringTable.ReadString(108849), "").ToUpper() & StringTable.ReadString(108849)
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806432)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        Account = True
                                        VqtyF = CDec(Val(LookupHandlers.FormatAmount2(ds.Rows(RowIndex)(ColIndex).ToString(), StringTable.ReadString(13378), 2)))
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806451)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806484)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        Batch = True
                                        ValueQtyF = CDec(Val(LookupHandlers.FormatAmount2(ds.Rows(RowIndex)(ColIndex).ToString(), StringTable.ReadString(13378), 2)))
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806523)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806558)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806579)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806604)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        Amount = True
                                        Vals_ProjID = ds.Rows(RowIndex)(ColIndex).ToString()
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806653)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806676)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        Desc = True
                                        Vals_CostCat = ds.Rows(RowIndex)(ColIndex).ToString()
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806693)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806693)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        DefCustomer = True
                                        Vals_Text4 = ds.Rows(RowIndex)(ColIndex).ToString()
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806712)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806712)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        DefVendor = True
                                        Vals_Position = ds.Rows(RowIndex)(ColIndex).ToString()
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806729)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806729)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        DocType = True
                                        Vals_Text5 = ds.Rows(RowIndex)(ColIndex).ToString()
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806756)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806756)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        DocDate = True
                                        Vals_Num = CInt(ds.Rows(RowIndex)(ColIndex).ToString())
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806789)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806789)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        DocNum = True
                                        If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Trim() = StringTable.ReadString(821403) Or ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Trim() = StringTable.ReadString(1236031) Or ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Trim() = StringTable.ReadString(39355) Or ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Trim() = StringTable.ReadString(5582) Or ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Trim() = StringTable.ReadString(13381) Then
                                            StringToNumFound = True
                                        End If
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806824)) Or JournalEntryInUse.Contains(StringTable.ReadString(2806824)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        DebitAmt = True
                                        ValueDateTime = CDate(ds.Rows(RowIndex)(ColIndex).ToString())
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806859)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        FoundRef = True
                                        Vqty = CInt(Val(LookupHandlers.FormatAmount2(ds.Rows(RowIndex)(ColIndex).ToString(), StringTable.ReadString(13378), 2)))
                                    End If
                                End If
                                If JournalEntryInUse.Contains(StringTable.ReadString(2806896)) Then
                                    If ds.Rows(RowIndex)(ColIndex).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                        FoundSourceDoc = True
                                        Vsub = CInt(Val(LookupHandlers.FormatAmount2(ds.Rows(RowIndex)(ColIndex).ToString(), StringTable.ReadString(13378), 2)))
                                    End If
                                End If
                            Next
                            If Account Or Batch Or DebitCredit Or Amount Or Desc Or DefVendor Or DefCustomer Or DocType Or DocDate Or DocNum Or DebitAmt Or CreditAmt Or FoundDescCode Or FoundTransDate Or FoundRef Or FoundSourceDoc Then
                                SqlText += StringTable.ReadString(2806937)
                                SqlText = CStr((SqlText & StringTable.ReadString(18808) & Right(StringTable.ReadString(123825) & LTrim(RTrim(Str(Col))), 7) & StringTable.ReadString(794799)) + LookupHandlers.FormatAmount2(VqtyF.ToString(), StringTable.ReadString(841564), 2) + StringTable.ReadString(96368) + LookupHandlers.FormatAmount2(Str(ValueQtyF), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) + LookupHandlers.FormatAmount2(Str(AALineSeq), StringTable.ReadString(13378), 0) + StringTable.ReadString(96368) + LookupHandlers.FormatQuotedSegment(Vals_ProjID, 31, "") + StringTable.ReadString(96368) + "" + LookupHandlers.FormatQuotedSegment(Vals_CostCat, 8000, "") + StringTable.ReadString(96368) + LookupHandlers.FormatQuotedSegment(Vals_Position, 31, "") + StringTable.ReadString(96368) + LookupHandlers.FormatQuotedSegment(Vals_Text4, 31, "") + StringTable.ReadString(96368) + LookupHandlers.FormatQuotedSegment(Vals_Text5, 31, "") + StringTable.ReadString(96368) + LookupHandlers.FormatAmount2(Str(Vals_Num), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) + IIf(StringToNumFound, StringTable.ReadString(13381), StringTable.ReadString(13378)) + StringTable.ReadString(96368) + "" + LookupHandlers.FormatQuotedSegment(ValueDateTime.ToShortDateString(), 20, "") + StringTable.ReadString(96368) + LookupHandlers.FormatAmount2(Str(Vqty), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) + LookupHandlers.FormatAmount2(Str(Vsub), StringTable.ReadString(13378), 2) + StringTable.ReadString(794957))
                                ValuesFound = True
                            End If
                        End If
                    Next

                    AALineSeq = 0
                    SqlText += StringTable.ReadString(1063644)
                    SqlText += StringTable.ReadString(1063663)
                    SqlText += StringTable.ReadString(2807403)
                    SqlText += StringTable.ReadString(1063924)
                    SqlText += StringTable.ReadString(1160558)
                    If ValuesFound Then
                        SqlText = SqlText & StringTable.ReadString(2807541).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                    Else
                        SqlText = SqlText & StringTable.ReadString(2868751).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                    End If
                    SqlText += StringTable.ReadString(2801407)
                    SqlText += StringTable.ReadString(1707033)
                    SqlText += StringTable.ReadString(910160)

                    DictionaryAddIn.StatusText = StringTable.ReadString(1822049)
                    cbRemembered.CommandText = SqlText
                    cbRemembered.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    Dim ResultParam As SqlParameter = cbRemembered.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    cbRemembered.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                    Dim DateParam As SqlParameter = cbRemembered.Parameters.Add(StringTable.ReadString(2932935), SqlDbType.DateTime)
                    cbRemembered.Parameters(StringTable.ReadString(2932935)).Direction = ParameterDirection.Input
                    cbRemembered.Parameters(StringTable.ReadString(2932935)).Value = Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value
                    StopWatchTime = Now
                    DictionaryAddIn.BypassTriggers = True
                    Dim RowsAffected As Integer = cbRemembered.ExecuteNonQuery()
                    DictionaryAddIn.BypassTriggers = False
                    If Not DictionaryAddIn.UseDexWarnings Then
                        DictionaryAddIn.StatusText = StringTable.ReadString(1822096)
                        System.Threading.Thread.Sleep(500)
                        If SplashThread IsNot Nothing Then
                            SplashThread.Abort()
                        End If
                    End If
                    resultMessage = cbRemembered.Parameters(StringTable.ReadString(912677)).Value.ToString()
                    If DictionaryAddIn.IsProcessing Then
                        If DictionaryAddIn.UseDexWarnings Then
                            Microsoft.Dexterity.Applications.Dynamics.Forms.SyVisualStudioHelper.Functions.DexWarning.Invoke(StringTable.ReadString(2932954))
                        Else
                            Dim MsgResult As System.Windows.Forms.DialogResult = daltaDex.advMsgBox.Show(StringTable.ReadString(2932954), StringTable.ReadString(9819), daltaDex.advMsgBox.Buttons.OK, daltaDex.advMsgBox.MsgIcon.Application, daltaDex.advMsgBox.AnimateStyle.FadeIn)
                        End If
                    End If
                    If resultMessage.Trim() <> "" Then
                        EplsedTime = Now - TimeNow
                        strMsg = StringTable.ReadString(2933015) & EplsedTime.ToString(StringTable.ReadString(2933040))
                        EplsedTime = Now - StopWatchTime
                        strMsg = strMsg & StringTable.ReadString(2933065) & EplsedTime.ToString(StringTable.ReadString(2933040))
                        Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(resultMessage & StringTable.ReadString(92492) & strMsg, StringTable.ReadString(2933088), 0, 0, "", System.Drawing.Color.LimeGreen, StringTable.ReadString(12546))
                        System.Windows.Forms.Clipboard.Clear()
                    End If
                Catch ex As Exception
                    DictionaryAddIn.BypassTriggers = False
                    EplsedTime = Now - TimeNow
                    strMsg = StringTable.ReadString(2933015) & EplsedTime.ToString(StringTable.ReadString(2933040))
                    EplsedTime = Now - StopWatchTime
                    strMsg = strMsg & StringTable.ReadString(2933065) & EplsedTime.ToString(StringTable.ReadString(2933040))
                    Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(ex.Message & StringTable.ReadString(92492) & strMsg, StringTable.ReadString(2794871), 0, 16, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
                    Err.Number = 0
                Finally
                    If Not DictionaryAddIn.UseDexWarnings Then
                        DictionaryAddIn.StatusText = StringTable.ReadString(1822096)
                        System.Threading.Thread.Sleep(500)
                        If SplashThread IsNot Nothing Then
                            SplashThread.Abort()
                        End If
                    End If
                    If DictionaryAddIn.StatusText.Trim() <> "" Then
                        DictionaryAddIn.StatusText = StringTable.ReadString(1822096)
                    End If
                    If NumEntity = 0 Then
                        DictionaryAddIn.TransactionEntryWindow.JournalEntry.Value = RowCount
                        DictionaryAddIn.TransactionEntryWindow.JournalEntry.RunValidate()
                    End If
                End Try
            End If
        End Sub
    End Class
End Namespace
