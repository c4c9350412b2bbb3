Option Compare Text

Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_EmployeeDeductionPaste(ByVal e As Object, ByVal g As System.EventArgs)
        Dim ArrayToReturn() As String
        Dim iFldLenght() As Integer
        Dim sFldType() As String
        Dim sDta As String
        Dim oDS As DataTable
        Dim sfieldname As String
        Dim oSQLcommand As SqlClient.SqlCommand
        Dim sSqlCmdString As String
        Dim sResRowCode As String
        Dim CurrentVal As String
        Dim iCol As Integer
        Dim iNewCol As Integer
        Dim iRow As Integer
        Dim iName As Integer
        Dim iField As Integer
        Dim oEx As Exception
        Try
            oSQLcommand = New SqlClient.SqlCommand
            sSqlCmdString = ""
            oDS = New DataTable
            sDta = ""
            If CO_EnabledCopyPaste And CO_rFeatureCopyPaste Then
                CO_advMessage("Oops", "THIS FEATURE IS ENABLED ONLY FOR THE DEMO VERSION", MESSAGE_EXCLAIM, MESSAGE_ABORT, 0, Drawing.Color.Red)
            ElseIf Not CO_Clipboard2DataTable(oDS) Then
                If CO_advTemplate(CO_TPRE, RES_GetEmployeeDeductionHelperTemplateName, _
                                  RES_XLSFILEIMPORTING, RES_TPASTEZone, RES_EVENTCLICK) = ReturnCode_Ok Then
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetEmployeeDeductionTemplate()
                End If
            ElseIf CO_DisabledTitaniumGP Then
                CO_advMessage("CO_ActivateTitaniumGP", res_CO_ActivateTitaniumGP, _
                              MESSAGE_EXCLAIM, MESSAGE_YESNO)
            ElseIf CO_FreeVersion Then
                CO_advMessage("CO_FreeTgpVersion", res_CO_ActivateTitaniumGP, _
                              MESSAGE_EXCLAIM, MESSAGE_YESNO)

            ElseIf CO_tnEmployeeWindow.IsChanged Then
                CO_advMessage("mPositionCodeChanged", RES_mPositionCodeChanged, _
                              MESSAGE_EXCLAIM, MESSAGE_YESNO)
            Else
                ReDim ArrayToReturn(NAD)
                ReDim iFldLenght(NAD)
                ReDim sFldType(NAD)

                ArrayToReturn(PRI_CardName) = "emplMasterName"
                ArrayToReturn(PRI_CardCode) = "CardCode"
                ArrayToReturn(PRI_TxRegNum1) = "TxRegNum1"
                ArrayToReturn(PRI_IntRate) = "IntRate"
                ArrayToReturn(PRI_AdditionalID) = "AdditionalID"

                ArrayToReturn(PRI_AddrType) = "AddrType"
                ArrayToReturn(PRI_Street) = "Street"
                ArrayToReturn(PRI_Block) = "Block"
                ArrayToReturn(PRI_ZipCode) = "ZipCode"
                ArrayToReturn(PRI_Country) = "Country"
                ArrayToReturn(PRI_State) = "State"
                ArrayToReturn(PRI_Uf) = "Uf"
                ArrayToReturn(PRI_City) = "City"

                ArrayToReturn(PRI_SNumber) = "SNumber"
                ArrayToReturn(PRI_Description2) = "Description2"
                ArrayToReturn(PRI_Description1) = "Description1"
                ArrayToReturn(PRI_DueDate) = "DueDate"
                ArrayToReturn(PRI_CreateDate) = "CreateDate"

                ArrayToReturn(PRI_ItemCode) = "ItemCode"
                ArrayToReturn(PRI_QryGroup1) = "QryGroup1"
                ArrayToReturn(PRI_QryGroup2) = "QryGroup2"
                ArrayToReturn(PRI_QryGroup3) = "QryGroup3"
                ArrayToReturn(PRI_QryGroup4) = "QryGroup4"
                ArrayToReturn(PRI_QryGroup5) = "QryGroup5"
                ArrayToReturn(PRI_QryGroup6) = "QryGroup6"
                ArrayToReturn(PRI_QryGroup7) = "QryGroup7"
                ArrayToReturn(PRI_QryGroup8) = "QryGroup8"
                ArrayToReturn(PRI_QryGroup9) = "QryGroup9"
                ArrayToReturn(PRI_QryGroup10) = "QryGroup10"
                ArrayToReturn(PRI_QryGroup11) = "QryGroup11"
                ArrayToReturn(PRI_QryGroup12) = "QryGroup12"
                ArrayToReturn(PRI_QryGroup13) = "QryGroup13"
                ArrayToReturn(PRI_QryGroup14) = "QryGroup14"
                ArrayToReturn(PRI_QryGroup15) = "QryGroup15"
                ArrayToReturn(PRI_QryGroup16) = "QryGroup16"
                ArrayToReturn(PRI_QryGroup17) = "QryGroup17"
                ArrayToReturn(PRI_QryGroup18) = "QryGroup18"
                ArrayToReturn(PRI_QryGroup19) = "QryGroup19"
                ArrayToReturn(PRI_QryGroup20) = "QryGroup20"
                ArrayToReturn(PRI_QryGroup21) = "QryGroup21"
                ArrayToReturn(PRI_QryGroup22) = "QryGroup22"
                ArrayToReturn(PRI_QryGroup23) = "QryGroup23"
                ArrayToReturn(PRI_QryGroup24) = "QryGroup24"
                ArrayToReturn(PRI_QryGroup25) = "QryGroup25"
                ArrayToReturn(PRI_QryGroup26) = "QryGroup26"
                ArrayToReturn(PRI_QryGroup27) = "QryGroup27"
                ArrayToReturn(PRI_QryGroup28) = "QryGroup28"
                ArrayToReturn(PRI_QryGroup29) = "QryGroup29"
                ArrayToReturn(PRI_QryGroup30) = "QryGroup30"
                ArrayToReturn(PRI_QryGroup31) = "QryGroup31"
                ArrayToReturn(PRI_QryGroup32) = "QryGroup32"
                ArrayToReturn(PRI_QryGroup33) = "QryGroup33"
                ArrayToReturn(PRI_QryGroup34) = "QryGroup34"
                ArrayToReturn(PRI_QryGroup35) = "QryGroup35"
                ArrayToReturn(PRI_QryGroup36) = "QryGroup36"
                ArrayToReturn(PRI_QryGroup37) = "QryGroup37"
                ArrayToReturn(PRI_QryGroup38) = "QryGroup38"
                ArrayToReturn(PRI_QryGroup39) = "QryGroup39"
                ArrayToReturn(PRI_QryGroup40) = "QryGroup40"
                ArrayToReturn(PRI_QryGroup41) = "QryGroup41"
                ArrayToReturn(PRI_QryGroup42) = "QryGroup42"
                ArrayToReturn(PRI_QryGroup43) = "QryGroup43"
                ArrayToReturn(PRI_QryGroup44) = "QryGroup44"
                ArrayToReturn(PRI_QryGroup45) = "QryGroup45"
                ArrayToReturn(PRI_QryGroup46) = "QryGroup46"


                sFldType(PRI_CardName) = FNT_CardName
                sFldType(PRI_CardCode) = FNT_CardCode
                sFldType(PRI_TxRegNum1) = FNT_TxRegNum1
                sFldType(PRI_IntRate) = FNT_IntRate
                sFldType(PRI_AdditionalID) = FNT_AdditionalID


                sFldType(PRI_AddrType) = FNT_AddrType
                sFldType(PRI_Street) = FNT_Street
                sFldType(PRI_Block) = FNT_Block
                sFldType(PRI_ZipCode) = FNT_ZipCode
                sFldType(PRI_Country) = FNT_Country
                sFldType(PRI_State) = FNT_State
                sFldType(PRI_Uf) = FNT_Uf
                sFldType(PRI_City) = FNT_City

                sFldType(PRI_SNumber) = FNT_SNumber
                sFldType(PRI_Description2) = FNT_Descr2
                sFldType(PRI_Description1) = FNT_Description
                sFldType(PRI_DueDate) = FNT_DueDate
                sFldType(PRI_CreateDate) = FNT_CreateDate
                sFldType(PRI_ItemCode) = FNT_ItemCode

                sFldType(PRI_QryGroup1) = FNT_QryGroup1
                sFldType(PRI_QryGroup2) = FNT_QryGroup2
                sFldType(PRI_QryGroup3) = FNT_QryGroup3
                sFldType(PRI_QryGroup4) = FNT_QryGroup4
                sFldType(PRI_QryGroup5) = FNT_QryGroup5
                sFldType(PRI_QryGroup6) = FNT_QryGroup6
                sFldType(PRI_QryGroup7) = FNT_QryGroup7
                sFldType(PRI_QryGroup8) = FNT_QryGroup8
                sFldType(PRI_QryGroup9) = FNT_QryGroup9
                sFldType(PRI_QryGroup10) = FNT_QryGroup10
                sFldType(PRI_QryGroup11) = FNT_QryGroup11
                sFldType(PRI_QryGroup12) = FNT_QryGroup12
                sFldType(PRI_QryGroup13) = FNT_QryGroup13
                sFldType(PRI_QryGroup14) = FNT_QryGroup14
                sFldType(PRI_QryGroup15) = FNT_QryGroup15
                sFldType(PRI_QryGroup16) = FNT_QryGroup16
                sFldType(PRI_QryGroup17) = FNT_QryGroup17
                sFldType(PRI_QryGroup18) = FNT_QryGroup18
                sFldType(PRI_QryGroup19) = FNT_QryGroup19
                sFldType(PRI_QryGroup20) = FNT_QryGroup20
                sFldType(PRI_QryGroup21) = FNT_QryGroup21
                sFldType(PRI_QryGroup22) = FNT_QryGroup22
                sFldType(PRI_QryGroup23) = FNT_QryGroup23
                sFldType(PRI_QryGroup24) = FNT_QryGroup24
                sFldType(PRI_QryGroup25) = FNT_QryGroup25
                sFldType(PRI_QryGroup26) = FNT_QryGroup26
                sFldType(PRI_QryGroup27) = FNT_QryGroup27
                sFldType(PRI_QryGroup28) = FNT_QryGroup28
                sFldType(PRI_QryGroup29) = FNT_QryGroup29
                sFldType(PRI_QryGroup30) = FNT_QryGroup30
                sFldType(PRI_QryGroup31) = FNT_QryGroup31
                sFldType(PRI_QryGroup32) = FNT_QryGroup32
                sFldType(PRI_QryGroup33) = FNT_QryGroup33
                sFldType(PRI_QryGroup34) = FNT_QryGroup34
                sFldType(PRI_QryGroup35) = FNT_QryGroup35
                sFldType(PRI_QryGroup36) = FNT_QryGroup36
                sFldType(PRI_QryGroup37) = FNT_QryGroup37
                sFldType(PRI_QryGroup38) = FNT_QryGroup38
                sFldType(PRI_QryGroup39) = FNT_QryGroup39
                sFldType(PRI_QryGroup40) = FNT_QryGroup40
                sFldType(PRI_QryGroup41) = FNT_QryGroup41
                sFldType(PRI_QryGroup42) = FNT_QryGroup42
                sFldType(PRI_QryGroup43) = FNT_QryGroup43
                sFldType(PRI_QryGroup44) = FNT_QryGroup44
                sFldType(PRI_QryGroup45) = FNT_QryGroup45
                sFldType(PRI_QryGroup46) = FNT_QryGroup46


                iFldLenght(PRI_CardName) = FNL_CardName
                iFldLenght(PRI_CardCode) = FNL_CardCode
                iFldLenght(PRI_TxRegNum1) = FNL_TxRegNum1
                iFldLenght(PRI_IntRate) = FNL_IntRate
                iFldLenght(PRI_AdditionalID) = FNL_AdditionalID


                iFldLenght(PRI_AddrType) = FNL_AddrType
                iFldLenght(PRI_Street) = FNL_Street
                iFldLenght(PRI_Block) = FNL_Block
                iFldLenght(PRI_ZipCode) = FNL_ZipCode
                iFldLenght(PRI_Country) = FNL_Country
                iFldLenght(PRI_State) = FNL_State
                iFldLenght(PRI_Uf) = FNL_Uf
                iFldLenght(PRI_City) = FNL_City


                iFldLenght(PRI_SNumber) = FNL_SNumber
                iFldLenght(PRI_Description2) = FNL_Descr2
                iFldLenght(PRI_Description1) = FNL_Description
                iFldLenght(PRI_DueDate) = FNL_DueDate
                iFldLenght(PRI_CreateDate) = FNL_DueDate

                iFldLenght(PRI_ItemCode) = FNL_ItemCode
                iFldLenght(PRI_QryGroup1) = FNL_QryGroup1
                iFldLenght(PRI_QryGroup2) = FNL_QryGroup2
                iFldLenght(PRI_QryGroup3) = FNL_QryGroup3
                iFldLenght(PRI_QryGroup4) = FNL_QryGroup4
                iFldLenght(PRI_QryGroup5) = FNL_QryGroup5
                iFldLenght(PRI_QryGroup6) = FNL_QryGroup6
                iFldLenght(PRI_QryGroup7) = FNL_QryGroup7
                iFldLenght(PRI_QryGroup8) = FNL_QryGroup8
                iFldLenght(PRI_QryGroup9) = FNL_QryGroup9
                iFldLenght(PRI_QryGroup10) = FNL_QryGroup10
                iFldLenght(PRI_QryGroup11) = FNL_QryGroup11
                iFldLenght(PRI_QryGroup12) = FNL_QryGroup12
                iFldLenght(PRI_QryGroup13) = FNL_QryGroup13
                iFldLenght(PRI_QryGroup14) = FNL_QryGroup14
                iFldLenght(PRI_QryGroup15) = FNL_QryGroup15
                iFldLenght(PRI_QryGroup16) = FNL_QryGroup16
                iFldLenght(PRI_QryGroup17) = FNL_QryGroup17
                iFldLenght(PRI_QryGroup18) = FNL_QryGroup18
                iFldLenght(PRI_QryGroup19) = FNL_QryGroup19
                iFldLenght(PRI_QryGroup20) = FNL_QryGroup20
                iFldLenght(PRI_QryGroup21) = FNL_QryGroup21
                iFldLenght(PRI_QryGroup22) = FNL_QryGroup22
                iFldLenght(PRI_QryGroup23) = FNL_QryGroup23
                iFldLenght(PRI_QryGroup24) = FNL_QryGroup24
                iFldLenght(PRI_QryGroup25) = FNL_QryGroup25
                iFldLenght(PRI_QryGroup26) = FNL_QryGroup26
                iFldLenght(PRI_QryGroup27) = FNL_QryGroup27
                iFldLenght(PRI_QryGroup28) = FNL_QryGroup28
                iFldLenght(PRI_QryGroup29) = FNL_QryGroup29
                iFldLenght(PRI_QryGroup30) = FNL_QryGroup30
                iFldLenght(PRI_QryGroup31) = FNL_QryGroup31
                iFldLenght(PRI_QryGroup32) = FNL_QryGroup32
                iFldLenght(PRI_QryGroup33) = FNL_QryGroup33
                iFldLenght(PRI_QryGroup34) = FNL_QryGroup34
                iFldLenght(PRI_QryGroup35) = FNL_QryGroup35
                iFldLenght(PRI_QryGroup36) = FNL_QryGroup36
                iFldLenght(PRI_QryGroup37) = FNL_QryGroup37
                iFldLenght(PRI_QryGroup38) = FNL_QryGroup38
                iFldLenght(PRI_QryGroup39) = FNL_QryGroup39
                iFldLenght(PRI_QryGroup40) = FNL_QryGroup40
                iFldLenght(PRI_QryGroup41) = FNL_QryGroup41
                iFldLenght(PRI_QryGroup42) = FNL_QryGroup42
                iFldLenght(PRI_QryGroup43) = FNL_QryGroup43
                iFldLenght(PRI_QryGroup44) = FNL_QryGroup44
                iFldLenght(PRI_QryGroup45) = FNL_QryGroup45
                iFldLenght(PRI_QryGroup46) = FNL_QryGroup46

                Try
                    For iCol = 0 To oDS.Columns.Count - 1
                        sfieldname = CO_FixColumnName(oDS.Rows(0).Item(iCol).ToString)
                        If RES_XLSSPECIALPRIMARY.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "emplMasterName" 'Primary Key
                        ElseIf RES_CardCode.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "CardCode"
                        ElseIf RES_TxRegNum1.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "TxRegNum1"
                        ElseIf RES_IntRate.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "IntRate"
                        ElseIf RES_AdditionalID.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "AdditionalID"
                        ElseIf RES_AddrType.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "AddrType"
                        ElseIf RES_Street.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "Street"
                        ElseIf RES_Block.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "Block"
                        ElseIf RES_ZipCode.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "ZipCode"
                        ElseIf RES_QryGroup46.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup46"
                        ElseIf RES_Country.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "Country"
                        ElseIf RES_State.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "State"
                        ElseIf RES_Uf.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "Uf"
                        ElseIf RES_City.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "City"
                        ElseIf RES_SNumber.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "SNumber"
                        ElseIf RES_Description2.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "Description2"
                        ElseIf RES_Description1.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "Description1"
                        ElseIf RES_DueDate.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "DueDate"
                        ElseIf RES_CreateDate.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "CreateDate"
                        ElseIf RES_ItemCode.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "ItemCode"
                        ElseIf RES_QryGroup1.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup1"
                        ElseIf RES_QryGroup2.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup2"
                        ElseIf RES_QryGroup3.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup3"
                        ElseIf RES_QryGroup4.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup4"
                        ElseIf RES_QryGroup5.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup5"
                        ElseIf RES_QryGroup6.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup6"
                        ElseIf RES_QryGroup7.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup7"
                        ElseIf RES_QryGroup8.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup8"
                        ElseIf RES_QryGroup9.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup9"
                        ElseIf RES_QryGroup10.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup10"
                        ElseIf RES_QryGroup11.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup11"
                        ElseIf RES_QryGroup12.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup12"
                        ElseIf RES_QryGroup13.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup13"
                        ElseIf RES_QryGroup14.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup14"
                        ElseIf RES_QryGroup15.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup15"
                        ElseIf RES_QryGroup16.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup16"
                        ElseIf RES_QryGroup17.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup17"
                        ElseIf RES_QryGroup18.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup18"
                        ElseIf RES_QryGroup19.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup19"
                        ElseIf RES_QryGroup20.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup20"
                        ElseIf RES_QryGroup21.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup21"
                        ElseIf RES_QryGroup22.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup22"
                        ElseIf RES_QryGroup23.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup23"
                        ElseIf RES_QryGroup24.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup24"
                        ElseIf RES_QryGroup25.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup25"
                        ElseIf RES_QryGroup26.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup26"
                        ElseIf RES_QryGroup27.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup27"
                        ElseIf RES_QryGroup28.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup28"
                        ElseIf RES_QryGroup29.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup29"
                        ElseIf RES_QryGroup30.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup30"
                        ElseIf RES_QryGroup31.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup31"
                        ElseIf RES_QryGroup32.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup32"
                        ElseIf RES_QryGroup33.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup33"
                        ElseIf RES_QryGroup34.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup34"
                        ElseIf RES_QryGroup35.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup35"
                        ElseIf RES_QryGroup36.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup36"
                        ElseIf RES_QryGroup37.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup37"
                        ElseIf RES_QryGroup38.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup38"
                        ElseIf RES_QryGroup39.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup39"
                        ElseIf RES_QryGroup40.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup40"
                        ElseIf RES_QryGroup41.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup41"
                        ElseIf RES_QryGroup42.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup42"
                        ElseIf RES_QryGroup43.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup43"
                        ElseIf RES_QryGroup44.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup44"
                        ElseIf RES_QryGroup45.Contains(sfieldname) And sfieldname.Length > 0 Then
                            oDS.Columns(iCol).ColumnName = "QryGroup45"
                        End If
                    Next

                    If oDS.Columns.IndexOf("emplMasterName") = -1 Or oDS.Columns.IndexOf("CardCode") = -1 Then
                        CO_advMessage("mWarning", RES_GetEmployeeDeductionHelperTemplateName, MESSAGE_EXCLAIM, MESSAGE_ABORT)
                        Exit Sub
                    End If
                    For iNewCol = 0 To ArrayToReturn.Length - 1
                        If oDS.Columns.IndexOf(ArrayToReturn(iNewCol)) = -1 Then
                            oDS.Columns.Add(ArrayToReturn(iNewCol))
                        End If
                    Next
                    If oDS.Columns.IndexOf("emplMasterName") = -1 Or oDS.Columns.IndexOf("CardCode") = -1 Then
                        CO_advMessage(RES_NoExistingFieldName, "", MESSAGE_EXCLAIM, MESSAGE_ABORT)
                        Exit Sub
                    End If
                    sSqlCmdString = "INSERT INTO tmpstkitems "
                    sSqlCmdString = sSqlCmdString & ""
                    sSqlCmdString = sSqlCmdString & ""
                    sSqlCmdString = sSqlCmdString & ""
                    CurrentVal = ""
                    For iRow = 1 To oDS.Rows.Count - 1
                        sSqlCmdString = sSqlCmdString & " ( "
                        If iRow = 1 Then
                            For iName = 0 To ArrayToReturn.Length - 1
                                sSqlCmdString = sSqlCmdString & ArrayToReturn(iName).ToString.Trim & ","
                            Next
                            sSqlCmdString = Mid(sSqlCmdString, 1, Len(sSqlCmdString) - 1) & ""
                        End If
                        For iField = 0 To ArrayToReturn.Length - 1
                            CurrentVal = oDS.Rows(iRow).Item(ArrayToReturn(iField)).ToString.Trim

                            If ArrayToReturn(iField) = "TxRegNum1" Then
                                Select Case UCase(Replace(Replace(CurrentVal, "", "", , , vbTextCompare), CO_IsNullChar, "", , , vbTextCompare))
                                    Case "TxRegNum1", "", ""
                                        CurrentVal = ""
                                    Case "", CLN_SPACE, ""
                                        CurrentVal = CLN_SPACE
                                End Select
                            End If

                            If ArrayToReturn(iField) = "Street" Then
                                Select Case CurrentVal.ToUpper.Replace("", "").Trim
                                    Case "", "", "", ""
                                        CurrentVal = ""
                                    Case "", "", "", ""
                                        CurrentVal = ""
                                    Case "", "", "", ""
                                        CurrentVal = ""
                                    Case "", "", "", ""
                                        CurrentVal = ""
                                    Case "", "", "", ""
                                        CurrentVal = ""
                                    Case "", "", "", ""
                                        CurrentVal = ""
                                    Case "", "", ""
                                        CurrentVal = ""
                                    Case "", "", ""
                                        CurrentVal = ""
                                    Case Else
                                        CurrentVal = ""
                                End Select
                            End If

                            If ArrayToReturn(iField) = "AddrType" Or ArrayToReturn(iField) = "Block" Or ArrayToReturn(iField) = "ZipCode" Or ArrayToReturn(iField) = "QryGroup46" Or ArrayToReturn(iField) = "Country" Or ArrayToReturn(iField) = "State" Or ArrayToReturn(iField) = "QryGroup28" Or ArrayToReturn(iField) = "QryGroup29" Then
                                Select Case UCase(Replace(Replace(Replace(CurrentVal, "", "", , , vbTextCompare), CO_IsNullChar, "", , , vbTextCompare), NAN, "", , , vbTextCompare))
                                    Case "", "", ""
                                        CurrentVal = ""
                                    Case CLN_SPACE, "", ""
                                        CurrentVal = CLN_SPACE
                                End Select
                            End If

                            If ArrayToReturn(iField) = "Uf" Then
                                Select Case UCase(Replace(Replace(Replace(CurrentVal, "", "", , , vbTextCompare), CO_IsNullChar, "", , , vbTextCompare), NAN, "", , , vbTextCompare))
                                    Case "", "", "", ""
                                        CurrentVal = ""
                                    Case CLN_SPACE, "", ""
                                        CurrentVal = CLN_SPACE
                                End Select
                            End If

                            If ArrayToReturn(iField) = "City" Then
                                Select Case oDS.Rows(iRow).Item(ArrayToReturn(iField)).ToString.ToUpper.Replace("", "").Trim
                                    Case "", "", ""
                                        oDS.Rows(iRow).Item(ArrayToReturn(iField)) = ""
                                    Case "", "", ""
                                        oDS.Rows(iRow).Item(ArrayToReturn(iField)) = ""
                                    Case "", "", ""
                                        oDS.Rows(iRow).Item(ArrayToReturn(iField)) = ""
                                    Case "", "", ""
                                        oDS.Rows(iRow).Item(ArrayToReturn(iField)) = ""
                                    Case "", "", ""
                                        oDS.Rows(iRow).Item(ArrayToReturn(iField)) = ""
                                    Case Else
                                        oDS.Rows(iRow).Item(ArrayToReturn(iField)) = ""
                                End Select
                                CurrentVal = oDS.Rows(iRow).Item(ArrayToReturn(iField)).ToString.Trim
                            End If

                            If ArrayToReturn(iField) = "SNumber" Then
                                Select Case UCase(Replace(Replace(Replace(CurrentVal, "", "", , , vbTextCompare), CO_IsNullChar, "", , , vbTextCompare), NAN, "", , , vbTextCompare))
                                    Case "", "", ""
                                        CurrentVal = ""
                                    Case CLN_SPACE, "", ""
                                        CurrentVal = CLN_SPACE
                                End Select
                            End If

                            If sFldType(iField) = FLC_NUMBER Then
                                CurrentVal = If(CurrentVal = "", "NULL", CO_PrepAmount(CurrentVal, CLN_SPACE, FNL_DEFAULTVALUE))
                            ElseIf sFldType(iField) = FLC_DATE Then
                                CurrentVal = If(CurrentVal = "", "NULL", "convert(datetime,'" & CO_PrepDate(CurrentVal, "MM/dd/yyyy") & "')")
                            Else
                                CurrentVal = If(CurrentVal = "", "NULL", CO_PrepSql(CurrentVal, iFldLenght(iField), ""))
                            End If

                            If CurrentVal = "NULL" Then
                                sSqlCmdString = sSqlCmdString & CurrentVal & ","
                            ElseIf sFldType(iField) = FLC_NUMBER Then
                                sSqlCmdString = sSqlCmdString & CurrentVal & ","
                            ElseIf sFldType(iField) = FLC_DATE Then
                                sSqlCmdString = sSqlCmdString & CurrentVal & ","
                            Else
                                sSqlCmdString = sSqlCmdString & "" & CurrentVal & ""
                            End If
                        Next
                        sSqlCmdString = Mid(sSqlCmdString, 1, Len(sSqlCmdString) - 1) & ")," 'Rimuovo UItima ","
                    Next
                    sSqlCmdString = sSqlCmdString & " ( "
                    sSqlCmdString = sSqlCmdString & "SELECT "
                    sSqlCmdString = sSqlCmdString & "  DISTINCT "
                    sSqlCmdString = sSqlCmdString & ""
                    sSqlCmdString = sSqlCmdString & ""
                    sSqlCmdString = sSqlCmdString & ""
                    sSqlCmdString = sSqlCmdString & ""
                    sSqlCmdString = sSqlCmdString & ")"

                    CO_sConnOpen(True)
                    oSQLcommand.Connection = CO_sConn
                    oSQLcommand.CommandTimeout = CO_TGPSQLTimeout
                    oSQLcommand.CommandType = Data.CommandType.Text
                    oSQLcommand.CommandText = CO_LockAtablesSQL
                    oSQLcommand.ExecuteNonQuery()
                    oSQLcommand.CommandText = CO_LockAtablesSQL2
                    oSQLcommand.ExecuteNonQuery()
                    oSQLcommand.CommandText = sSqlCmdString
                    Dim ResRowCode As SqlClient.SqlParameter
                    ResRowCode = oSQLcommand.Parameters.Add("@ResRowCode", SqlDbType.VarBinary, 200)
                    oSQLcommand.Parameters("@ResRowCode").Direction = ParameterDirection.Output
                    oSQLcommand.CommandTimeout = CO_TGPSQLTimeout
                    oSQLcommand.ExecuteNonQuery()

                    sResRowCode = If(TypeOf oSQLcommand.Parameters("@ResRowCode").Value Is Byte(), BitConverter.ToString(DirectCast(oSQLcommand.Parameters("@ResRowCode").Value, Byte())).Replace("-", ""), oSQLcommand.Parameters("@ResRowCode").Value.ToString)
                    oSQLcommand.CommandText = CO_LockAtablesSQL
                    oSQLcommand.ExecuteNonQuery()
                    CO_advMessage(RES_ResRowCodeMessage & sResRowCode.Trim, RES_ResRowCodeTitle, MESSAGE_NOICON, MESSAGE_OK, , Drawing.Color.LimeGreen)
                Catch oEx
                    CO_advMessage(oEx.Message, RES_GetEmployeeDeductionHelperTemplateName, MESSAGE_EXCLAIM, MESSAGE_ABORT, , Drawing.Color.Red)
                End Try
            End If
        Catch Ex As Exception
            Dim errorContext() As Object = {e, g, ArrayToReturn, iFldLenght, sFldType, sDta, oDS, sfieldname, oSQLcommand, sSqlCmdString, sResRowCode, CurrentVal, iCol, iNewCol, iRow, iName, iField, oEx}
            CO_ErrorHandler(Ex, errorContext)
            Throw
        End Try
    End Sub

End Class
End Namespace
