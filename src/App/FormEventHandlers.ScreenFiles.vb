Imports System.ComponentModel
Imports System.Data.SqlClient

Imports TenTec

Imports TenTec.Windows
Imports TenTec.Windows.iGridLib

Namespace App
    Friend Partial Class FormEventHandlers

        ''' <summary>
        ''' Method to load the files liten from the quert for a Posted Transaction
        ''' </summary>
        ''' <param name="elasticScreen">Elastic screen</param>
        ''' <param name="files">files instance</param>
        Public Shared Function LoadScreenFiles(ByVal elasticScreen As daltaDex.frmElastic,
                                               ByVal files As daltaDex.advFiles) As String

            Dim result As String = ""

            Dim Key1 As String = ""
            Dim Key2 As String = ""
            Dim Key3 As String = ""
            Dim Key4 As String = ""
            Dim Key5 As String = ""
            Dim Key6 As String = ""

            Dim lItem As ListViewItem
            Try

                Select Case elasticScreen.pScreenTitle &
                        ""
                    Case DictionaryAddIn.MessageKey01 ' "Cash Application"
                        Key1 = StringTable.ReadString(786901)

                    Case DictionaryAddIn.MessageKey11 ' "Customer Maintenance"
                        Key1 = StringTable.ReadString(786916)
                        Key2 = StringTable.ReadString(786939)
                        Key3 = StringTable.ReadString(786958)

                    Case DictionaryAddIn.MessageKey48, DictionaryAddIn.ScreenTitleIndexC 'orders
                        Key1 = StringTable.ReadString(786975)
                        Key2 = StringTable.ReadString(786992)
                        Key3 = StringTable.ReadString(787007)

                    Case DictionaryAddIn.Choice03, DictionaryAddIn.Choice04 'shipments
                        Key1 = StringTable.ReadString(786975)
                        Key2 = StringTable.ReadString(786992)
                        Key3 = StringTable.ReadString(787007)

                    Case DictionaryAddIn.Choice05 'stock transfer
                        Key1 = StringTable.ReadString(787024)
                        Key2 = StringTable.ReadString(787041)
                        Key3 = StringTable.ReadString(786992)
                        Key4 = StringTable.ReadString(787058)

                    Case DictionaryAddIn.Choice42 'Vendor Maintenance
                        Key1 = StringTable.ReadString(106183)
                    Case DictionaryAddIn.Choice44 'Purchase Order Entry
                        Key1 = StringTable.ReadString(787075)
                        Key2 = StringTable.ReadString(787090)
                    Case DictionaryAddIn.ScreenTitleSkipC 'POP Receiving works
                        Key1 = ""
                    Case DictionaryAddIn.MessageKey05
                        Key1 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.MessageKey03
                        Key1 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.MessageKey16 'PR Timecard Entry
                        Key1 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.ScreenTitleProcB 'sale order approval is out of the box 
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(787141)
                        Key3 = StringTable.ReadString(787158)
                    Case DictionaryAddIn.ScreenTitleProcC 'Manual checks
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(787175)
                    Case DictionaryAddIn.MessageKey50 'Sales Rep
                        Key1 = StringTable.ReadString(787192)
                    Case DictionaryAddIn.MessageKey09 'Collector columns
                        Key1 = StringTable.ReadString(787209)
                    Case DictionaryAddIn.MessageKey02 'Relationship Codes
                        Key1 = StringTable.ReadString(787107)
                        Key2 = StringTable.ReadString(786958)
                    Case DictionaryAddIn.MessageKey40 'Credit Card Expiry
                        Key1 = StringTable.ReadString(787226)
                    Case DictionaryAddIn.MessageKey04 'AR Stmt Msg
                        Key1 = StringTable.ReadString(787107)
                        Key2 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey39 'Follow up Codes
                        Key1 = StringTable.ReadString(787241)
                    Case DictionaryAddIn.MessageKey41 'Promise To Pay
                        Key1 = StringTable.ReadString(787258)
                    Case DictionaryAddIn.MessageKey42 'Payment Schedule
                        Key2 = StringTable.ReadString(787275)
                        Key1 = StringTable.ReadString(787290)
                        Key3 = StringTable.ReadString(787107)
                        Key4 = StringTable.ReadString(787124)
                        Key5 = StringTable.ReadString(787307)
                        Key6 = StringTable.ReadString(787324)
                    Case DictionaryAddIn.ScreenTitleExpectedDate 'Invoice Expected Date
                        Key2 = StringTable.ReadString(787275)
                        Key1 = StringTable.ReadString(787290)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787341)
                        Key5 = StringTable.ReadString(787358)
                        Key6 = StringTable.ReadString(787307)
                    Case DictionaryAddIn.MessageKey43 'Invoice Status based on AR Transaction
                        Key1 = StringTable.ReadString(787290)
                        Key2 = StringTable.ReadString(787275)
                        Key3 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.Choice49 ' Invoice Status based on AR invoice
                        Key2 = StringTable.ReadString(787275)
                        Key1 = StringTable.ReadString(787290)
                        Key3 = StringTable.ReadString(787107)
                        Key4 = StringTable.ReadString(787124)
                        Key5 = StringTable.ReadString(787307)
                        Key6 = StringTable.ReadString(787324)
                    Case DictionaryAddIn.Choice50
                        Key2 = StringTable.ReadString(787275)
                        Key1 = StringTable.ReadString(787290)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787307)
                        Key5 = StringTable.ReadString(787341)
                        Key6 = StringTable.ReadString(787358)
                    Case DictionaryAddIn.Choice14, DictionaryAddIn.Choice16 ' Bom works  
                        Key1 = StringTable.ReadString(787375)
                        Key2 = StringTable.ReadString(787392)
                        Key3 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.Choice15 ' SOP Assembly ?
                        Key1 = StringTable.ReadString(787107)
                        Key2 = StringTable.ReadString(787409)
                        Key3 = StringTable.ReadString(787426)
                    Case DictionaryAddIn.MessageKey23 ' Manufacturing Order
                        Key1 = StringTable.ReadString(787443)
                        Key2 = StringTable.ReadString(787458)
                        Key3 = StringTable.ReadString(787192)
                    Case DictionaryAddIn.Choice18
                        Key1 = StringTable.ReadString(787192)
                        Key2 = StringTable.ReadString(787458)
                    Case DictionaryAddIn.MessageKey24, DictionaryAddIn.ScreenTitleSkipAu
                        Key1 = StringTable.ReadString(787443)
                        Key2 = StringTable.ReadString(787475)
                        Key3 = StringTable.ReadString(106183)
                        Key4 = StringTable.ReadString(787058)
                    Case DictionaryAddIn.MessageKey06
                        Key1 = StringTable.ReadString(787492)
                        Key2 = StringTable.ReadString(787192)
                        Key3 = StringTable.ReadString(787475)
                    Case DictionaryAddIn.Choice19
                        Key1 = StringTable.ReadString(787443)
                        Key2 = StringTable.ReadString(787458)
                    Case DictionaryAddIn.MessageKey26, DictionaryAddIn.MessageKey27 'SS-Production Summary
                        Key1 = StringTable.ReadString(787392)
                        Key2 = StringTable.ReadString(787475)
                        Key3 = StringTable.ReadString(787192)
                    Case DictionaryAddIn.MessageKey51 'Item Site works
                        Key1 = StringTable.ReadString(787192)
                    Case DictionaryAddIn.MessageKey49 ' Sales Territories
                        Key1 = StringTable.ReadString(787192)
                        Key2 = StringTable.ReadString(786958)
                    Case DictionaryAddIn.MessageKey33, DictionaryAddIn.ScreenTitleSkipAt 'checkbook register
                        Key1 = StringTable.ReadString(787509)
                        Key2 = StringTable.ReadString(787124)
                        Key3 = StringTable.ReadString(787550)
                        Key4 = StringTable.ReadString(787571)
                    Case DictionaryAddIn.MessageKey32, DictionaryAddIn.MessageKey34 ' Check Adjust from bank rec GP
                        Key1 = StringTable.ReadString(787578)
                        Key2 = StringTable.ReadString(787192)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787550)
                        Key5 = StringTable.ReadString(787571)
                    Case DictionaryAddIn.MessageKey35, DictionaryAddIn.MessageKey52, DictionaryAddIn.MessageKey36
                        Key1 = StringTable.ReadString(787595)
                        Key2 = StringTable.ReadString(787192)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787612)
                    Case DictionaryAddIn.ScreenTitleSkipAp 'container maintenance
                        Key1 = StringTable.ReadString(787595)
                        Key2 = StringTable.ReadString(106183)
                        Key3 = StringTable.ReadString(787629)
                    Case DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ScreenTitleSkipAr
                        Key1 = StringTable.ReadString(787595)
                        Key2 = StringTable.ReadString(787192)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787578)
                        Key5 = StringTable.ReadString(787646)
                        Key6 = StringTable.ReadString(787612)
                    Case DictionaryAddIn.Choice45 'purchases
                        Key1 = StringTable.ReadString(787595)
                        Key2 = StringTable.ReadString(787612)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787341)
                        Key5 = StringTable.ReadString(787358)
                    Case DictionaryAddIn.ScreenTitleSkipBe, DictionaryAddIn.ScreenTitleSkipBf
                        Key1 = StringTable.ReadString(787595)
                        Key2 = StringTable.ReadString(787612)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787341)
                        Key5 = StringTable.ReadString(787358)
                    Case DictionaryAddIn.MessageKey17 ' Chart of Accounts PM Payables
                        Key1 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey46 ' Remittances
                        Key1 = StringTable.ReadString(787663)
                        Key2 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey29 ' inquiry Payment
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(787682)
                    Case DictionaryAddIn.MessageKey30, DictionaryAddIn.MessageKey31 ' inquiry Cust Memos
                        Key1 = StringTable.ReadString(787699)
                        Key2 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey19 ' inquiry Invoices
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(787192)
                        Key3 = StringTable.ReadString(787712)
                    Case DictionaryAddIn.Choice32
                        Key1 = StringTable.ReadString(787729)
                        Key2 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.Choice33
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(787744)
                    Case DictionaryAddIn.MessageKey15
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(787761)
                    Case DictionaryAddIn.MessageKey44 'Receipts Search
                        Key1 = StringTable.ReadString(787141)
                    Case DictionaryAddIn.MessageKey45 'Adjustments
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(787141)
                        Key3 = StringTable.ReadString(787778)
                        Key4 = StringTable.ReadString(787793)
                    Case DictionaryAddIn.ScreenTitleSkipBn 'Payment Sched
                        Key1 = StringTable.ReadString(787141)
                        Key2 = StringTable.ReadString(787812)
                    Case DictionaryAddIn.MessageKey18 'Transit
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(787141)
                    Case DictionaryAddIn.MessageKey20 'POP Make Payments
                        Key1 = StringTable.ReadString(787819)
                        Key2 = StringTable.ReadString(787836)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787853)
                    Case DictionaryAddIn.MessageKey21 'SM Payment Schedule
                        Key1 = StringTable.ReadString(787392)
                        Key2 = StringTable.ReadString(787836)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787853)
                    Case DictionaryAddIn.MessageKey22 'Payments (Historical Maint)
                        Key1 = StringTable.ReadString(787819)
                        Key2 = StringTable.ReadString(787836)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787853)
                    Case DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ScreenTitleSkipU
                        Key1 = StringTable.ReadString(787836)
                        Key2 = StringTable.ReadString(787819)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787853)
                        Key5 = StringTable.ReadString(787341)
                    Case DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ScreenTitleSkipS
                        Key1 = StringTable.ReadString(787836)
                        Key2 = StringTable.ReadString(787819)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(787853)
                        Key5 = StringTable.ReadString(787341)
                        Key6 = StringTable.ReadString(787358)
                    Case DictionaryAddIn.ScreenTitleSkipAh, DictionaryAddIn.ScreenTitleSkipAi
                        Key1 = StringTable.ReadString(787870)
                        Key2 = StringTable.ReadString(787124)
                        Key3 = StringTable.ReadString(787141)
                        Key4 = StringTable.ReadString(787909)
                        Key5 = StringTable.ReadString(787924)
                    Case DictionaryAddIn.ScreenTitleSkipAd, DictionaryAddIn.ScreenTitleSkipAe, DictionaryAddIn.ScreenTitleSkipAf, DictionaryAddIn.ScreenTitleSkipAg
                        Key1 = StringTable.ReadString(787870)
                        Key2 = StringTable.ReadString(787124)
                        Key3 = StringTable.ReadString(787341)
                        Key4 = StringTable.ReadString(787629)
                        Key5 = StringTable.ReadString(787909)
                        Key6 = StringTable.ReadString(787924)
                    Case DictionaryAddIn.MessageKey10
                        Key1 = StringTable.ReadString(787209)
                    Case DictionaryAddIn.MessageKey08
                        Key1 = StringTable.ReadString(787209)
                        Key2 = StringTable.ReadString(787935)
                    Case DictionaryAddIn.MessageKey07
                        Key1 = StringTable.ReadString(787209)
                        Key2 = StringTable.ReadString(787954)
                    Case DictionaryAddIn.MessageKey47
                        Key1 = StringTable.ReadString(787969)
                    Case DictionaryAddIn.ScreenTitleMain
                        Key1 = StringTable.ReadString(787986)
                    Case DictionaryAddIn.Choice46
                        Key1 = StringTable.ReadString(787999)
                    Case DictionaryAddIn.Choice47
                        Key1 = StringTable.ReadString(788034)
                        Key2 = StringTable.ReadString(788049)
                    Case DictionaryAddIn.Choice48
                        Key1 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.Choice06
                        Key1 = StringTable.ReadString(788076)
                        Key2 = StringTable.ReadString(788093)
                    Case DictionaryAddIn.Choice43
                        Key1 = StringTable.ReadString(788118)
                        Key2 = StringTable.ReadString(788133)
                    Case DictionaryAddIn.MessageKey37
                        Key1 = StringTable.ReadString(788158)
                        Key2 = StringTable.ReadString(787107)
                        Key3 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey38
                        Key1 = StringTable.ReadString(788175)
                        Key2 = StringTable.ReadString(787192)
                        Key3 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.Choice53
                        Key1 = StringTable.ReadString(788175)
                        Key2 = StringTable.ReadString(787124)
                        Key3 = StringTable.ReadString(788196)
                    Case DictionaryAddIn.Choice54
                        Key1 = StringTable.ReadString(788175)
                        Key2 = StringTable.ReadString(787192)
                        Key3 = StringTable.ReadString(787124)
                        Key4 = StringTable.ReadString(788196)
                    Case DictionaryAddIn.Choice55
                        Key1 = StringTable.ReadString(788175)
                        Key2 = StringTable.ReadString(787192)
                        Key3 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey12
                        Key1 = StringTable.ReadString(788213)
                        Key2 = StringTable.ReadString(788230)
                        Key3 = StringTable.ReadString(787141)
                        Key4 = StringTable.ReadString(787124)
                        Key5 = StringTable.ReadString(787307)
                    Case DictionaryAddIn.MessageKey13
                        Key1 = StringTable.ReadString(788247)
                        Key2 = StringTable.ReadString(787124)
                        Key3 = StringTable.ReadString(787107)
                        Key4 = StringTable.ReadString(787192)
                    Case DictionaryAddIn.MessageKey14
                        Key1 = StringTable.ReadString(788262)
                    Case DictionaryAddIn.ScreenTitleSkipAm
                        Key1 = StringTable.ReadString(788299)
                        Key2 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.ScreenTitleSkipAn
                        Key1 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.ScreenTitleSkipAo
                        Key1 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.ScreenTitleSkipAk
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(788336)
                        Key3 = StringTable.ReadString(788353)
                        Key4 = StringTable.ReadString(788372)
                        Key5 = StringTable.ReadString(788403)
                    Case DictionaryAddIn.ScreenTitleSkipAj
                        Key1 = StringTable.ReadString(787124)
                        Key2 = StringTable.ReadString(788336)
                        Key3 = StringTable.ReadString(788353)
                        Key4 = StringTable.ReadString(788372)
                        Key5 = StringTable.ReadString(788403)
                    Case DictionaryAddIn.ScreenTitleSkipAl
                        Key1 = StringTable.ReadString(788299)
                        Key2 = StringTable.ReadString(787124)
                        Key3 = StringTable.ReadString(788430)
                    Case DictionaryAddIn.Choice56
                        Key1 = StringTable.ReadString(788441)
                        Key2 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.Choice57
                        Key1 = StringTable.ReadString(788458)
                        Key2 = StringTable.ReadString(788441)

                End Select

                files.GPWindowKey = "" &
                    IIf(Key1.Trim & "" <> "" And files.Key1.Trim() & "" <> "",
                       files.Key1.Trim(), "") &
                    IIf(Key2.Trim & "" <> "" And files.Key2.Trim() & "" <> "",
                        StringTable.ReadString(18986) & files.Key2.Trim(), "") &
                    IIf(Key3.Trim & "" <> "" And files.Key3.Trim() & "" <> "",
                        StringTable.ReadString(18986) & files.Key3.Trim(), "") &
                    IIf(Key4.Trim & "" <> "" And files.Key4.Trim() & "" <> "",
                        StringTable.ReadString(18986) & files.Key4.Trim(), "") &
                    IIf(Key5.Trim & "" <> "" And files.Key5.Trim() & "" <> "",
                    StringTable.ReadString(18986) & files.Key5.Trim(), "") &
                    IIf(Key6.Trim & "" <> "" And files.Key6.Trim() & "" <> "",
                        StringTable.ReadString(18986) & files.Key6.Trim(), "")

                Dim SQLScript As String = ""
                Dim ScreenSQLScript As String = ""

                files.Clear()

                ScreenSQLScript = files.SQLScript
                ' Set the SqlCommand object and SqlParameter object.
                Dim cmd As SqlCommand = New SqlCommand()

                cmd.Connection = DictionaryAddIn.ReportConnection
                cmd.CommandType = CommandType.Text

                SQLScript = StringTable.ReadString(823766)
                SQLScript = SQLScript & StringTable.ReadString(823908)
                SQLScript = SQLScript & StringTable.ReadString(824134)
                SQLScript = SQLScript & StringTable.ReadString(824157)
                SQLScript = SQLScript & StringTable.ReadString(824210)

                If ScreenSQLScript.Trim() <> "" Then
                    SQLScript = SQLScript &
                            ScreenSQLScript.Replace(StringTable.ReadString(821419), EscapeSqlText(files.Key1)).Replace(StringTable.ReadString(821430), EscapeSqlText(files.Key2)).Replace(StringTable.ReadString(821441), EscapeSqlText(files.Key3)).Replace(StringTable.ReadString(821452), EscapeSqlText(files.Key4)).Replace(StringTable.ReadString(821463), EscapeSqlText(files.Key5)).Replace(StringTable.ReadString(821474), EscapeSqlText(files.Key6))

                Else
                    SQLScript = SQLScript &
                      StringTable.ReadString(824295) & EscapeSqlText(elasticScreen.pScreenTitle) &
                        StringTable.ReadString(824342) & EscapeSqlText(elasticScreen.pInquiryTitle) &
                        StringTable.ReadString(824377) & EscapeSqlText(files.GPWindowKey) & StringTable.ReadString(18808)
                End If

                SQLScript = SQLScript & StringTable.ReadString(824414)

                SQLScript = SQLScript & StringTable.ReadString(824134)
                SQLScript = SQLScript & StringTable.ReadString(824157)
                SQLScript = SQLScript & StringTable.ReadString(824210)

                If ScreenSQLScript.Trim() <> "" Then
                    SQLScript = SQLScript &
                            ScreenSQLScript.Replace(StringTable.ReadString(821419), EscapeSqlText(files.Key1)).Replace(StringTable.ReadString(821430), EscapeSqlText(files.Key2)).Replace(StringTable.ReadString(821441), EscapeSqlText(files.Key3)).Replace(StringTable.ReadString(821452), EscapeSqlText(files.Key4)).Replace(StringTable.ReadString(821463), EscapeSqlText(files.Key5)).Replace(StringTable.ReadString(821474), EscapeSqlText(files.Key6))

                Else
                    SQLScript = SQLScript &
                       StringTable.ReadString(824295) & EscapeSqlText(elasticScreen.pScreenTitle) &
                        StringTable.ReadString(824342) & EscapeSqlText(elasticScreen.pInquiryTitle) &
                        StringTable.ReadString(824377) & EscapeSqlText(files.GPWindowKey) & StringTable.ReadString(18808)
                End If

                cmd.CommandText = SQLScript
                ' Execute the DataReader and access the data.
                Dim drIV As SqlDataReader
                drIV = cmd.ExecuteReader()

                Using cmd
                Using drIV
                While drIV.Read()
                    Dim data As Byte()
                    Dim data2 As Byte()
                    If IsDBNull(drIV(StringTable.ReadString(824427))) Then
                        data = Nothing
                    Else
                        data = CType(drIV(StringTable.ReadString(824427)), Byte())
                    End If
                    If IsDBNull(drIV(StringTable.ReadString(824436))) Then
                        data2 = Nothing
                    Else
                        data2 = CType(drIV(StringTable.ReadString(824436)), Byte())
                    End If
                    lItem = files.LoadFile(CStr(If(IsDBNull(drIV(StringTable.ReadString(824455))), "", drIV(StringTable.ReadString(824455)))), CStr(If(IsDBNull(drIV(StringTable.ReadString(11060))), "", drIV(StringTable.ReadString(11060)))), CInt(If(IsDBNull(drIV(StringTable.ReadString(824472))), 0, drIV(StringTable.ReadString(824472)))), If(IsDBNull(drIV(StringTable.ReadString(11086))), "", drIV(StringTable.ReadString(11086)).ToString), CDate(If(IsDBNull(drIV(StringTable.ReadString(10736))), StringTable.ReadString(95327), drIV(StringTable.ReadString(10736)).ToString)), CDate(If(IsDBNull(drIV(StringTable.ReadString(824489))), StringTable.ReadString(95327), drIV(StringTable.ReadString(824489)).ToString)), If(IsDBNull(drIV(StringTable.ReadString(824514))), "", drIV(StringTable.ReadString(824514)).ToString), If(IsDBNull(drIV(StringTable.ReadString(11139))), "", drIV(StringTable.ReadString(11139)).ToString), data, data2, CInt(drIV(StringTable.ReadString(11207))))
                    If files.HasExtraFields Then
                        FillItemFromRow(lItem, CInt(drIV(StringTable.ReadString(11207))))
                    End If
                End While
                End Using
                End Using


            Catch ex As Exception
            End Try

            Return result

        End Function
    End Class
End Namespace
