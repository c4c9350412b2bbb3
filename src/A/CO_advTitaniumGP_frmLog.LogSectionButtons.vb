' Button handlers for the form's log section. Expand and Collapse act on the log tree view. Clear
' Log deletes older rows from CO00301 after a Yes prompt. Clean SQL Job rebuilds the company's
' 'CS' job rows in CO00302 from the CO_oEventLog settings, running its statements in a fixed order
' on one command whose parameters are reused. The Try wrapper that passes exceptions to
' CO_PublishException exists only in DEBUG builds. In release builds, exceptions not caught inside
' a handler propagate out of it.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics


Namespace A
Partial Public Class CO_advTitaniumGP_frmLog
    Inherits System.Windows.Forms.Form

#Region "Log Section"
    Private Sub CO_btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnExpand.Click
#If DEBUG Then
        ' This Try and its Catch are compiled only when DEBUG is defined, so a release build lets
        ' any exception from ExpandAll escape the handler.
        Try
#End If
        CO_tvLog.ExpandAll()
#If DEBUG Then
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_PublishException("A", "CO_advTitaniumGP_ButtonhWndProc", "Button", ex, CO_MbOn, CO_RtfOn, CO_LogId)
        End Try
#End If
    End Sub

    Private Sub CO_btnCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCollapse.Click
#If DEBUG Then
        Try
#End If
        CO_tvLog.CollapseAll()
#If DEBUG Then
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_PublishException("A", "CO_advTitaniumGP_ButtonhWndProc", "Button", ex, CO_MbOn, CO_RtfOn, CO_LogId)
        End Try
#End If
    End Sub

    Private Sub CO_btnClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnClearLog.Click

#If DEBUG Then
        Try
#End If
        'if user confirmed then Delete log
        If CO_advTitaniumGP_TitaniumGP.CO_advInput("Delete Log Before " & Me.CO_dtClearLog.Value.ToShortDateString() & "?", "", , , , , System.Drawing.Color.Gold) = Dialogs.DialogResultYes Then
            Dim SQLQuery As String
            Dim oSqlCommand As SqlCommand
            Dim oEx As System.Exception
            ' Any exception from this delete is caught and dropped, so the user sees no message
            ' and the DEBUG handler never receives it.
            Try
                oSqlCommand = New SqlCommand
                SQLQuery = "Delete From CO00301 where docDate<@docDate"
                ' The cutoff is bound as the picker's short date string, and the comparison is
                ' strict, so rows dated on the chosen day itself are kept.
                oSqlCommand.Parameters.AddWithValue("@docDate", Me.CO_dtClearLog.Value.ToShortDateString())
                ' CO_sConnOpen is called before the shared connection is attached to the command.
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                oSqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                oSqlCommand.CommandType = CommandType.Text
                oSqlCommand.CommandText = SQLQuery
                oSqlCommand.ExecuteNonQuery()
            Catch oEx
            End Try
        End If
#If DEBUG Then
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_PublishException("A", "CO_advTitaniumGP_ButtonhWndProc", "Button", ex, CO_MbOn, CO_RtfOn, CO_LogId)
        End Try
#End If
    End Sub

    Private Sub CO_btnCleanSQLJob_Click(ByVal e As System.Object, ByVal g As System.EventArgs) Handles CO_btnCleanSQLJob.Click

#If DEBUG Then
        Try
#End If
        Dim oSqlCommand As New SqlCommand
        Dim oEx As System.Exception
        Dim SQLQuery As String


        ' LimitTo must lie in 1 to 255. For example, 0 or 300 shows the message and writes
        ' nothing.
        If Me.CO_oEventLog.CO_LimitTo < 1 Or Me.CO_oEventLog.CO_LimitTo > 255 Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Invalid Number of Hour entered:" + Me.CO_oEventLog.CO_LimitTo.ToString, "CO_advTitaniumGP_btnCleanGPJobOnClick", 1, 1)
        ElseIf Globals.SqlSaUser.Value = True And CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin = True Then
            ' When the Dynamics user is the sa login and CO_IsSysAdmin is True, only this message
            ' is shown and no job rows change.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Use Titanium GP Interface for Job Maintenance?", "CO_advTitaniumGP_btnCleanGPJobOnClick", 2, 1)
        Else
            ' Unlike Clear Log, this branch does not call CO_sConnOpen and uses CO_sConn in
            ' whatever state it is in.
            Try
                oSqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                oSqlCommand.CommandType = CommandType.Text
                ' These four parameters are added once and serve every statement below. A Nothing
                ' Frequency or LimitBy is sent as an empty string.
                oSqlCommand.Parameters.AddWithValue("@CmpanyId", Globals.CompanyId.Value)
                oSqlCommand.Parameters.AddWithValue("@Frequency", If(CO_oEventLog.CO_Frequency, ""))
                oSqlCommand.Parameters.AddWithValue("@LimitBy", If(CO_oEventLog.CO_LimitBy, ""))
                oSqlCommand.Parameters.AddWithValue("@LimitIn", CO_oEventLog.CO_LimitIn.ToString)
                ' Delete Clean Sql Job yet to be Executed
                SQLQuery = ""
                ' Removing every CS row for the company first means the inserts below start from
                ' an empty set for that company.
                SQLQuery &= "Delete From CO00302 where jobType = 'CS'"
                SQLQuery &= " And CmpanyId=@CmpanyId"
                oSqlCommand.CommandText = SQLQuery
                oSqlCommand.ExecuteNonQuery()
                ' Add Clean Sql Job 
                SQLQuery = ""
                SQLQuery &= vbCrLf
                SQLQuery &= vbCrLf
                SQLQuery &= vbCrLf
                SQLQuery &= "Insert Into CO00302 "
                SQLQuery &= "(CmpanyId,JobType,JobCode,"
                SQLQuery &= "LastOcc,Category,User_Name,Enabled) "
                SQLQuery &= "Values ("
                SQLQuery &= "@CmpanyId"
                SQLQuery &= ",'CS',"
                ' LimitTo is written into the SQL text as the JobCode value. The range check above
                ' guarantees it is a number from 1 to 255.
                SQLQuery &= Me.CO_oEventLog.CO_LimitTo.ToString + ","
                SQLQuery &= "getdate(),@Frequency"
                SQLQuery &= ", 'Systems',0)"
                oSqlCommand.CommandText = SQLQuery
                Dim i As Integer = oSqlCommand.ExecuteNonQuery
                ' Category and Enabled are set on every CS row of the company, including the one
                ' just inserted.
                SQLQuery = "Update CO00302 "
                SQLQuery &= "Set Category = @Frequency" + ", "
                ' Enabled is 1 only when CO_Enabled is "True", as Load sets it. Any other value, including
                ' Nothing, gives 0.
                SQLQuery &= " Enabled = " + IIf(CO_oEventLog.CO_Enabled = "True", "1", "0")
                SQLQuery &= " Where JobType = 'CS'"
                SQLQuery &= " And CmpanyId=@CmpanyId"
                oSqlCommand.CommandType = CommandType.Text
                oSqlCommand.CommandText = SQLQuery
                oSqlCommand.ExecuteNonQuery()

                ' One CS row is added per distinct codeId in CO00301 for the company. A codeId is
                ' skipped if it already appears on any CS row, since the subquery has no company
                ' filter. FromDate is one hour before now and LastExecution is 1900-01-01.
                SQLQuery = "Insert Into CO00302 ("
                SQLQuery &= "JobType,JobCode,CmpanyId,NbOcc,"
                SQLQuery &= "FromDate,FreqCode,LastExecution,"
                SQLQuery &= "LastOcc,Category,User_name,Enabled"
                SQLQuery &= ")"
                SQLQuery &= " select distinct 'CS',codeId,"
                SQLQuery &= "@CmpanyId,0, "
                SQLQuery &= "dateadd(hh,-1,getdate()),'Hourly','1900-01-01',"
                SQLQuery &= "getdate(),@Frequency,"
                SQLQuery &= "'Systems',"
                SQLQuery &= IIf(CO_oEventLog.CO_Enabled = "True", "1", "0")
                SQLQuery &= " from CO00301"
                SQLQuery &= " Where CmpanyId=@CmpanyId"
                SQLQuery &= " And codeId Not In ("
                SQLQuery &= " select codeId from CO00302 where "
                SQLQuery &= " JobType = 'CS'"
                SQLQuery &= ")"
                oSqlCommand.CommandText = SQLQuery
                Dim iCount As Integer = oSqlCommand.ExecuteNonQuery

                ' Other Job details
                SQLQuery = "Update CO00302 Set "
                ' LimitTo and LimitOcc go into the SQL as text. Every CS row of the company gets
                ' these limits, and LimitNext is reset to 1900-01-01.
                SQLQuery &= "LimitTo = " + CO_oEventLog.CO_LimitTo.ToString
                SQLQuery &= ",LimitBy = @LimitBy"
                SQLQuery &= ",LimitOcc = " + CO_oEventLog.CO_LimitOcc.ToString
                ' Update Database but Next Execution    
                SQLQuery &= ",LimitIn = @LimitIn"
                SQLQuery &= ",LimitNext = '1900-01-01'"
                SQLQuery &= " Where JobType = 'CS'"
                SQLQuery &= " And CmpanyId=@CmpanyId"
                oSqlCommand.CommandText = SQLQuery
                oSqlCommand.ExecuteNonQuery()

                ' The GP30302 row named 'zCO000001' gets a blank-padded SMJOBSTR and SMJOBNXT set
                ' to 1900-01-01. This statement has no company filter.
                SQLQuery = "Update GP30302 set "
                SQLQuery &= "SMJOBSTR = '                        '"
                SQLQuery &= ",SMJOBNXT = '1900-01-01'"
                SQLQuery &= "Where SMJOBNAM = 'zCO000001' "
                oSqlCommand.CommandType = CommandType.Text
                oSqlCommand.CommandText = SQLQuery
                oSqlCommand.ExecuteNonQuery()
            Catch oEx
                ' No transaction wraps the sequence, so statements that ran before the failure
                ' stay applied when this message is shown.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Sql Job Creation Error:" + oEx.Message, "CO_advTitaniumGP_btnCleanGPJobOnClick", 1, 1)
            End Try
        End If
#If DEBUG Then
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_PublishException("A", "CO_advTitaniumGP_ButtonhWndProc", "Button", ex, CO_MbOn, CO_RtfOn, CO_LogId)
        End Try
#End If
    End Sub
#End Region


End Class
End Namespace
