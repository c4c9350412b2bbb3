Option Compare Text

Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports GPConnNet.GP
Imports GPConnNet.SQL
Imports Microsoft.Dexterity.Bridge

Imports Microsoft.Office.Interop
Imports Microsoft.Win32


Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_EmployeeBenefitPaste(ByVal e As Object, ByVal g As System.EventArgs)

        'Column Names
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '|          PARAMETER      |              COLUMN NAME              |   PROCESSING   |  FIELD     |             REMARKS            |     DATATYPE          |   FIELD LENGTH |
        '|                         |                                       |     FLAG       |            |                                |                       |                |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Employee Record Indicator|ID_                                   |                |   mark     |P1 - EMPLOYEE 2 - DEPENDENT     | CHAR                  |         2      |
        '+-------------------------+---------------------------------------| -------------- +------------+--------------------------------+-----------------------+----------------+
        '| ID Number               |Payroll Number, EMPLOYID               |X               |   upr      |Length must be less then or     | Character             |         20     |
        '|                         |                                       |                |            |equal to 8 characters          |                       |                |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Employee First Name     |EMPLDATAPERSNL:FIRNAME                 |                |            |                                | CHAR                  |         46     |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Employee Middle Name    |EMPLDATAPERSNL:MIDNAME                 |                |            |                                | CHAR                  |         46     |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Employee Last Name      |EMPLDATAPERSNL:LSTNAME                 |                |            |                                | CHAR                  |         46     |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Date of Birth           |EMPLOYEEMAINT:BIRTHDAY                 |                |            |                                | DATE                  |                |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Starting Date           |EMPLOYEEMAINT:STRTDATE                 |                |            |                                | DATE                  |                | * Check only
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Cobra Medical Start Date|BNEFTYPSETUP:'Pay Medical Start Date'  |                |            |                                | DATE                  |                | * Check only
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Cobra Medical Stop Date |BNEFTYPSETUP:'Pay Medical Stop Date'   |                |            |                                | DATE                  |                | *Check only
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Cobra Medical Start Qb  |BNEFTYPSETUP:'Pay Medical Start Qb'    |                |            |                                | NUMBER                |                |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Cobra Medical Stop Qb   |BNEFTYPSETUP:'Pay Medical Stop Qb'     |                |            |                                | NUMBER                |                |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Cobra Dental Start Date |BNEFTYPSETUP:'Pay Dental Start Date'   |                |            |                                | DATE                  |                |  *Check only
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Cobra Dental Stop Date  |BNEFTYPSETUP:'Pay Dental Stop Date'    |                |            |                                | DATE                  |                |*check Only
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Cobra Dental Start Qb   |BNEFTYPSETUP:'Pay Dental Start Qb'     |                |            |                                | NUMBER                |                |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Cobra Dental Stop Qb    |BNEFTYPSETUP:'Pay Dental Stop Qb'      |                |            |                                | NUMBER                |                |
        '+-------------------------+---------------------------------------+----------------+------------+--------------------------------+-----------------------+----------------+
        '| Adv Start Date          |                                       |                |            |In Yyyymmdd format              | DATE                  |                |
        '+-------------------------+---------------------------------------------+----------+------------+--------------------------------+-----------------------+----------------+

        Try


            Dim ColNames(), strSql, cParam As String, ColDataType() As Integer, myFields, NewFields As String

            Dim dt As New DataTable

            Dim ConsName As String
            Dim SqlCmd As New SqlCommand, x, y As Integer, res As Boolean
            Dim FieldValue As String


            strSql = ""
            dt = New DataTable
            myFields = ""

            If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = c121 And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = c125 Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(i13462, c32, c129, c133, CStr(c137), Color.Red, i15331)
                Exit Sub
            End If
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dt) Then
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(c26, c27, c131, c135, c125) = c132 Then
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetEmployeeBenefitTemplate()
                End If
                Exit Sub
            End If

            If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(i13464, i14200, c141, c145, "", Color.Red, i15331)
                Exit Sub
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(i14248, i14200, c149, c153, "", Color.Red, i15331)
                Exit Sub
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeWindow.IsChanged Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(i25464, i14204, c157, c161, "", Color.Red, i15331)
                Exit Sub
            End If

            ReDim ColNames(35), ColDataType(35)

            ColNames(0) = i13467 'Index
            ColNames(1) = "RI"   'Employee Record Indicator 
            ColNames(2) = c23    '"EMPLOYID" 'ID Number
            ColNames(3) = i13483 'First Name
            ColNames(4) = i14204 'Last Name
            ColNames(5) = i13485 'Middle Name
            ColNames(6) = i22881 'Date of Birth 
            ColNames(7) = i18267  'Starting Date
            'A spousal change in status (new, divorce, lost benefits) means the starting date
            'and the date of this event can differ.  Using EMPLOYEEMAINT:STRTDATE.
            ColNames(8) = i13468 'Pay Medical Start Date
            ColNames(9) = i13469 'Pay Medical Stop Date	
            ColNames(10) = i13470 'Pay Medical Start Qb	
            ColNames(11) = i13471 'Pay Medical Stop Qb	
            ColNames(12) = i13472 'Pay Dental Start Date	
            ColNames(13) = i13473 'Pay Dental Stop Date	
            ColNames(14) = i13474 'Pay Dental Start Qb	
            ColNames(15) = i13475 'Pay Dental Stop Qb	
            ColNames(16) = i11699 'Employee SSN
            ColNames(17) = i12741 'Medical Start Date
            ColNames(18) = i12742 'Medical Stop Date
            ColNames(19) = i12743 'Medical Start Qb
            ColNames(20) = i12744 'Medical Stop Qb"
            ColNames(21) = i12745 'Dental Start Date
            ColNames(22) = i12746 'Dental Stop Date
            ColNames(23) = i12747 'Dental Start Qb
            ColNames(24) = i12748 'Dental Stop Qb
            ColNames(25) = i13478 'Vision Start Date
            ColNames(26) = i13479 'Vision Stop Date
            ColNames(27) = i13480 'Vision Start Qb
            ColNames(28) = i13481 'Vision Stop Qb
            ColNames(29) = i161 'Middle Name
            ColNames(30) = i26450 'Suffix
            ColNames(31) = i26451 'Prefix
            ColNames(32) = i162 'Job Code
            ColNames(33) = i19719 'Position
            ColNames(34) = i27784 'Gender
            ColNames(35) = i18268 'Adv Start Date

            ColDataType(0) = SqlDbType.Int          'Row Index
            ColDataType(1) = SqlDbType.VarChar      'Employee Record Indicator
            ColDataType(2) = SqlDbType.VarChar      'EMPLOYID
            ColDataType(3) = SqlDbType.VarChar      'First Name
            ColDataType(4) = SqlDbType.VarChar      'Last Name
            ColDataType(5) = SqlDbType.VarChar      'Middle Name
            ColDataType(6) = SqlDbType.DateTime     'Date of Birth
            ColDataType(7) = SqlDbType.DateTime     'Starting Date
            ColDataType(8) = 135                    'Pay Medical Start Date
            ColDataType(9) = 135                    'Pay Medical Stop Date
            ColDataType(10) = SqlDbType.SmallInt    'Pay Medical Start Qb
            ColDataType(11) = SqlDbType.SmallInt    'Pay Medical Stop Qb
            ColDataType(12) = 135                   'Pay Dental Start Date
            ColDataType(13) = 135                   'Pay Dental Stop Date
            ColDataType(14) = SqlDbType.SmallInt    'Pay Dental Start Qb
            ColDataType(15) = SqlDbType.SmallInt    'Pay Dental Stop Qb
            ColDataType(16) = SqlDbType.VarChar     'SSN
            ColDataType(17) = SqlDbType.DateTime    'Medical Start Date
            ColDataType(18) = SqlDbType.DateTime    'Medical Stop Date
            ColDataType(19) = SqlDbType.SmallInt    'Medical Start Qb
            ColDataType(20) = SqlDbType.SmallInt    'Medical Stop Qb
            ColDataType(21) = SqlDbType.DateTime    'Dental Start Date
            ColDataType(22) = SqlDbType.DateTime    'Dental Stop Date
            ColDataType(23) = SqlDbType.SmallInt    'Dental Start Qb
            ColDataType(24) = SqlDbType.SmallInt    'Dental Stop Qb
            ColDataType(25) = SqlDbType.DateTime    'Vision Start Date
            ColDataType(26) = SqlDbType.DateTime    'Vision Stop Date
            ColDataType(27) = SqlDbType.SmallInt    'Vision Start Qb
            ColDataType(28) = SqlDbType.SmallInt    'Vision Stop Qb
            ColDataType(29) = SqlDbType.VarChar     'Middle Name
            ColDataType(30) = SqlDbType.VarChar     'Suffix
            ColDataType(31) = SqlDbType.VarChar     'Prefix
            ColDataType(32) = SqlDbType.VarChar     'Job Code
            ColDataType(33) = SqlDbType.VarChar     'Position
            ColDataType(34) = SqlDbType.VarChar     'Gender
            ColDataType(35) = SqlDbType.DateTime    'Adv Start Date


            'Map Columns
            For x = 0 To dt.Columns.Count - 1
                ConsName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(0).Item(x).ToString)

                If UCase(ConsName).Contains(UCase("Index")) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(0)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(1))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(1)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(2))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(2)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(3))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(3)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(4))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(4)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(5))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(5)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(6))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(6)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(7))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(7)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(8))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(8)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(9))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(9)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(10))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(10)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(11))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(11)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(12))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(12)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(13))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(13)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(14))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(14)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(15))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(15)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(16))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(16)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(17))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(17)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(18))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(18)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(19))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(19)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(20))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(20)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(21))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(21)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(22))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(22)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(23))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(23)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(24))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(24)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(25))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(25)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(26))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(26)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(27))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(27)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(28))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(28)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(29))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(29)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(30))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(30)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(31))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(31)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(32))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(32)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(33))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(33)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(34))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(34)
                ElseIf UCase(ConsName).Contains(UCase(ColNames(35))) And ConsName.Length >= 3 Then
                    dt.Columns(x).ColumnName = ColNames(35)
                End If
            Next

            If dt.Columns.IndexOf(ColNames(2)) = -1 Then 'EMPLOYID is missing
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(i421088, i14200, c165, c169, "", Color.Red, i15331)
                Exit Sub
            End If

            For x = 0 To UBound(ColNames)
                If dt.Columns.IndexOf(ColNames(x)) = -1 Then dt.Columns.Add(ColNames(x))
            Next

            'Verify That EMPLOYID is in the list
            If dt.Columns.IndexOf(ColNames(2)) = -1 Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(i14876, i175, c173, c177, "", Color.Red, i15331)
                Exit Sub
            End If

            strSql = "Exec CO_EmployeeBenefitsPasteRev "

            '@Parm16 = ADVSTRDT - UI, Parameterized
            strSql = strSql & "@Parm1, " '- UI
            strSql = strSql & "@Parm2 OUTPUT, " '- Fetch, Parameterized - EmployeeId
            strSql = strSql & "@FirstName,  "
            strSql = strSql & "@LastName,  "
            strSql = strSql & "@MiddleName,  "
            strSql = strSql & "@BirthDay, "
            strSql = strSql & "@StartDate,  "
            strSql = strSql & "@MedicalStartDate, "
            strSql = strSql & "@MedicalStopDate, "
            strSql = strSql & "@MedicalStartQb, "
            strSql = strSql & "@MedicalStopQb, "
            strSql = strSql & "@DentalStartDate, "
            strSql = strSql & "@DentalStopDate, "
            strSql = strSql & "@DentalStartQb, "
            strSql = strSql & "@DentalStopQb, "
            strSql = strSql & "@Parm16"

            For x = 1 To dt.Rows.Count - 1
                strSql = strSql & ", "
                For y = 0 To UBound(ColNames)

                    If ColNames(y) = CO_Table56_Name Then
                        'Do nothing
                    Else

                        cParam = dt.Rows(x)(ColNames(y)).ToString.Trim

                        If ColNames(y) = i162 Then 'Job code
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = c171
                            End If
                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i14204 Then  'Last Name
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i13485 Then  'Middle Name
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i13483 Then  'First Name
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i22881 Then 'Date of Birth
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i18267 Then 'Starting Date
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "


                        ElseIf ColNames(y) = i13468 Then 'Pay Medical Start Date
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i13469 Then ' Pay Medical Stop Date
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i13470 Then 'Pay Medical Start Qb
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = c171
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i13471 Then 'Pay Medical Stop Qb
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = c171
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i13472 Then  'Pay Dental Start Date
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i13473 Then  'Pay Dental Stop Date
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i13474 Then  'Pay Dental Start Qb
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = c171
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i13475 Then  'Pay Dental Stop Qb
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = c171
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "

                        ElseIf ColNames(y) = i18268 Then ' Adv Start Date
                            res = Len(cParam)
                            If res <> 0 Then
                                cParam = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), "")
                            Else
                                cParam = "''"
                            End If

                            NewFields = cParam
                            myFields = myFields & NewFields & ", "
                        Else
                            cParam = If(cParam = "", "''", CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cParam, ColDataType(y), ""))
                            FieldValue = cParam

                            myFields = myFields & FieldValue & ", "
                        End If

                    End If
                Next

                strSql = strSql & Mid(myFields, 1, Len(myFields) - 2) & "$$"

                myFields = ""
            Next

            strSql = strSql & "|| "
            strSql = strSql & " SET NOCOUNT OFF "


            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

            SqlCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            SqlCmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            SqlCmd.CommandType = CommandType.Text
            SqlCmd.CommandText = "SET NOCOUNT ON"
            SqlCmd.ExecuteNonQuery()

            SqlCmd.CommandText = strSql

            Dim iParam2 As System.Data.SqlClient.SqlParameter
            iParam2 = SqlCmd.Parameters.Add("@Parm2", SqlDbType.VarChar, 46)
            SqlCmd.Parameters("@Parm2").Direction = ParameterDirection.Output
            SqlCmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            Dim MyCnt As Integer = SqlCmd.ExecuteNonQuery

            'Employee ID
            cParam = SqlCmd.Parameters("@Parm2").Value.ToString

            SqlCmd.CommandText = "SET NOCOUNT OFF"
            SqlCmd.ExecuteNonQuery()
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(c160027 & cParam.Trim, c58661, c181, c185, "", Color.LimeGreen, i15331)
            Exit Sub

        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, c27, c187, c191, "", Color.Red, i15331)
            Exit Sub
        End Try
    End Sub

End Class


End Namespace
