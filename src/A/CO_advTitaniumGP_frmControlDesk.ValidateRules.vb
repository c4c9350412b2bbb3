Imports A.CO_advTitaniumGP_tgpFunctions
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_BusinessLayer
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports System.Data.SqlClient

Imports System.Security.Cryptography.X509Certificates


Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

#Region "Validate"

    Private Sub CO_cmbSeriesFilter_Validate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_cmbSeriesFilter_Validate.SelectedIndexChanged
        Try
            Dim Dgr As DataGridViewRow

            For Each Dgr In CO_dgvValidate.Rows
                If Dgr.Cells(CO_C_Sys_Module).Value <> CO_cmbSeriesFilter_Validate.SelectedItem.ToString And CO_cmbSeriesFilter_Validate.SelectedItem.ToString <> "ALL" Then
                    Dgr.Visible = False
                Else
                    Dgr.Visible = True
                End If
            Next

        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub CO_btn_Val_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btn_Val_Save.Click
        Dim RowsAffeted As Integer
        Dim Dgw As DataGridViewRow
        Dim Oper As String = ""

        Dim Repair As Boolean = False
        Dim addGRs As Boolean = False
        Dim valCust As Boolean = False

        Dim CO_tmpCmd As New SqlCommand()
        Dim sSql As String

        CO_tmpCmd.CommandType = CommandType.Text
        CO_tmpCmd.Connection = CO_sConn

        For Each Dgw In CO_dgvValidate.Rows
            Oper = ""

            addGRs = False
            valCust = False
            Repair = False

            If Not Dgw.Cells(CO_dgv_cmb_Option).Value Is Nothing Then
                Oper = Dgw.Cells(CO_dgv_cmb_Option).Value.ToString.Trim
            End If
            If Oper Is Nothing Then Oper = ""

            Repair = CBool(Dgw.Cells(CO_dgv_chk_Repair).Value)
            addGRs = CBool(Dgw.Cells(CO_dgv_chk_addGRs).Value)
            valCust = CBool(Dgw.Cells(CO_dgv_chk_valCust).Value)

            Dgw.Cells(CO_dgv_cmb_Option).ErrorText = ""
            If Not Convert.ToString(Dgw.Cells(CO_C_System_Code).Value).Trim = "" Then
                If Oper = "" Then
                    sSql = CO_SQLstring_TGP_Val_Select + Dgw.Tag + CO_SQLstring_TGP_Val_Oper
                    CO_tmpCmd.CommandText = sSql
                    RowsAffeted = CO_tmpCmd.ExecuteNonQuery()
                    If RowsAffeted = 1 Then
                        Dgw.Cells(CO_dgv_chk_Repair).Value = False
                        Dgw.Cells(CO_dgv_chk_addGRs).Value = False
                        CO_advLogging(CO_L_Validation, CO_L_ValUpd + Dgw.Tag, sSql, CO_L_ValOper & Oper & CO_L_ValRows & RowsAffeted.ToString)
                    End If
                Else
                    sSql = CO_SQLstring_TGP_Val_Exists & Oper.Replace("'", "''") & CO_SQLstring_TGP_Val_Exists1

                    CO_tmpCmd.CommandText = sSql
                    RowsAffeted = CO_tmpCmd.ExecuteScalar()

                    If RowsAffeted = 0 Then
                        Dgw.Cells(CO_dgv_cmb_Option).ErrorText = CO_L_ValNOper
                    Else
                        sSql = CO_SQLstring_TGP_Val_addGRs + Dgw.Tag + CO_SQLstring_TGP_Val_Opt1
                        sSql = sSql + CO_SQLstring_TGP_Val_Opt2 + Dgw.Tag + CO_SQLstring_TGP_Val_addGRs_Tag
                        sSql = sSql + CO_SQLstring_TGP_Val_addGRs_Val + Oper.Replace("'", "''") + CO_SQLstring_TGP_Val_addGRs_Where + Dgw.Tag + CO_SQLstring_TGP_Val_Opt3

                        CO_tmpCmd.CommandText = sSql
                        CO_tmpCmd.ExecuteNonQuery()

                        sSql = CO_SQLstring_TGP_Val_addGRs + Dgw.Tag + CO_SQLstring_TGP_Val_Rep1
                        sSql = sSql + CO_SQLstring_TGP_Val_Rep2 + Dgw.Tag + CO_SQLstring_TGP_Val_addGRs_Tag
                        sSql = sSql + CO_SQLstring_TGP_Val_addGRs_Val + IIf(Repair, "1", "0") + CO_SQLstring_TGP_Val_addGRs_Where + Dgw.Tag + CO_SQLstring_TGP_Val_Rep3

                        CO_tmpCmd.CommandText = sSql
                        CO_tmpCmd.ExecuteNonQuery()

                        sSql = CO_SQLstring_TGP_Val_addGRs + Dgw.Tag + CO_SQLstring_TGP_Val_GRs1
                        sSql = sSql + CO_SQLstring_TGP_Val_GRs2 + Dgw.Tag + CO_SQLstring_TGP_Val_addGRs_Tag
                        sSql = sSql + CO_SQLstring_TGP_Val_addGRs_Val + IIf(addGRs, "1", "0") + CO_SQLstring_TGP_Val_addGRs_Where + Dgw.Tag + CO_SQLstring_TGP_Val_GRs3

                        CO_tmpCmd.CommandText = sSql
                        Dim RowsAffetedA As Integer = CO_tmpCmd.ExecuteNonQuery()

                        sSql = CO_SQLstring_TGP_Val_addGRs + Dgw.Tag + CO_SQLstring_TGP_Val_Cust1
                        sSql = sSql + CO_SQLstring_TGP_Val_Cust2 + Dgw.Tag + CO_SQLstring_TGP_Val_addGRs_Tag
                        sSql = sSql + CO_SQLstring_TGP_Val_addGRs_Val + IIf(valCust, "1", "0") + CO_SQLstring_TGP_Val_addGRs_Where + Dgw.Tag + CO_SQLstring_TGP_Val_Cust3

                        CO_tmpCmd.CommandText = sSql
                        Dim RowsAffetedC As Integer = CO_tmpCmd.ExecuteNonQuery()

                        Oper = Dgw.Cells(CO_C_System_Value).Value

                        If Oper Is Nothing Then Oper = ""

                        If Oper <> "" Then
                            sSql = CO_SQLstring_TGP_Val_addGRs + Dgw.Tag + CO_SQLstring_TGP_Val_Code1
                            sSql = sSql + CO_SQLstring_TGP_Val_Code2 + Dgw.Tag + CO_SQLstring_TGP_Val_addGRs_Tag
                            sSql = sSql + CO_SQLstring_TGP_Val_addGRs_Val + CO_EncData(CO_C_TGP_EC & Oper) + CO_SQLstring_TGP_Val_addGRs_Where + Dgw.Tag + CO_SQLstring_TGP_Val_Code3

                            CO_tmpCmd.CommandText = sSql
                            Dim RowsAffetedV As Integer = CO_tmpCmd.ExecuteNonQuery()


                        End If

                    End If
                End If

            End If

        Next


    End Sub

    Private Sub CO_dgvs_CellFormating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles CO_DataGridView1.CellFormatting
        Try
            If e.ColumnIndex = CO_C_Val_Option Then
                If Not e.Value Is Nothing Then
                    CO_DataGridView1.Rows(e.RowIndex).Tag = e.Value
                    e.Value = New String("*"c, e.Value.ToString.Length)
                End If
            End If
        Catch ex As Exception
            Return
        End Try
    End Sub

    Private Sub CO_dgvs_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles CO_DataGridView1.EditingControlShowing

    End Sub

#End Region

    Private Shared Function LC_ValidateServerCertificate( _
ByVal sender As Object, _
ByVal certificate As X509Certificate, ByVal chain As X509Chain, _
ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Dim Result As Boolean

        Result = sslPolicyErrors = System.Net.Security.SslPolicyErrors.None AndAlso _
            certificate.Subject.ToUpper.Contains("SUPPORT.EXAMPLE")

        Return Result

    End Function

    Private Shared Sub LC_ProgressBarThread()
        Dim g_ProgBarFrm As CO_advTitaniumGP_frmProgressBar
        g_ProgBarFrm = New CO_advTitaniumGP_frmProgressBar
        Try
            g_ProgBarFrm.CO_FormTitle = "Saving data to file . . ."
            Application.Run(g_ProgBarFrm)

        Finally
            If Not g_ProgBarFrm Is Nothing Then

                g_ProgBarFrm.Dispose()

            End If


        End Try
    End Sub

End Class
End Namespace
