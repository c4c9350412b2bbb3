' Handles the closing path of the license form. Calling Close, as the close button handler does,
' raises FormClosing and then FormClosed. The closing handler queries the shared DictionaryAddIn
' connection, stores whether any row came back in DictionaryAddIn.IsCloseSucceeded and traces it.
' When ExecuteDayClose returns True, it also writes entries through LookupHandlers.ExecuteWrite
' according to IsPurchaseValid and _iconApplied. It never sets e.Cancel, so the form closes even
' when the check fails or throws, after which FormClosed calls License.Release.
Imports System.Data.SqlClient

Namespace App
Partial Friend Class LicenseForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control fields are declared WithEvents so Handles clauses can bind their events;
    ''' IGrdProducts alone is Private rather than Friend.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnPaySubscription As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_Bill_Email As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txt_Bill_Phone As System.Windows.Forms.TextBox
    Friend WithEvents txt_Bill_Company As System.Windows.Forms.TextBox
    Friend WithEvents txt_Bill_Country As System.Windows.Forms.TextBox
    Friend WithEvents txt_Bill_Address1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Bill_Postal As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txt_Bill_State As System.Windows.Forms.TextBox
    Friend WithEvents txt_Bill_FirstName As System.Windows.Forms.TextBox
    Friend WithEvents txt_Bill_City As System.Windows.Forms.TextBox
    Friend WithEvents txt_Bill_LastName As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txt_p_CouponCode As System.Windows.Forms.TextBox
    Friend WithEvents btnCouponCode As System.Windows.Forms.Button
    Private WithEvents IGrdProducts As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents txt_Bill_GPPartner As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents IGCellStyleDesign1 As TenTec.Windows.iGridLib.iGCellStyleDesign
    Friend WithEvents IGrdProductsCol4CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrdProductsCol4ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrdProductsCol5CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrdProductsCol5ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrdProductsCol6CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrdProductsCol6ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrdProductsCol7CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrdProductsCol7ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrdProductsCol8CellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrdProductsCol8ColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents lblCouponCode As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    Private Sub OnCloseClicked(sender As Object, e As System.EventArgs)
        ' This raises FormClosing, so the subscription check below runs before the form actually
        ' closes.
        Close()
    End Sub

    Private Sub OnFormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every close that FormClosing did not cancel, and the closing handler below
        ' never cancels.
        License.Release()
    End Sub

    Private Sub ValidateSubscription(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim cmd As New SqlCommand
            ' This is called before the command is bound to DictionaryAddIn.Connection, since
            ' ExecuteReader needs that connection open when it runs.
            DictionaryAddIn.EnsureConnected(False)

            cmd.CommandType = CommandType.Text
            ' The server name is spliced between two table strings, so the statement text changes
            ' with DictionaryAddIn.ServerName2.
            cmd.CommandText = StringTable.ReadString(91809) & DictionaryAddIn.ServerName2 & StringTable.ReadString(106244)

            cmd.Connection = DictionaryAddIn.Connection
            Dim reader As SqlDataReader = cmd.ExecuteReader
            ' Only the presence of a row counts: one or more rows give True, zero rows give False,
            ' and no column values are read.
            If reader.Read() Then
                DictionaryAddIn.IsCloseSucceeded = True
            Else
                DictionaryAddIn.IsCloseSucceeded = False
            End If
            reader.Close()
            ' The flag is traced as text, so the message ends in True or False.
            Dim traceResult As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(4114935), StringTable.ReadString(4114990) & DictionaryAddIn.IsCloseSucceeded.ToString, StringTable.ReadString(109851))
            ' The writes and flag traces below run only when ExecuteDayClose returns True;
            ' otherwise the handler ends after the first trace.
            If DictionaryAddIn.ExecuteDayClose(StringTable.ReadString(92900)) Then
                Dim firstText, secondText As String
                ' The two writes are independent: both, one or neither may run, always in this
                ' order.
                If IsPurchaseValid Then
                    firstText = StringTable.ReadString(4115025)
                    secondText = StringTable.ReadString(90061)
                    LookupHandlers.ExecuteWrite(firstText, secondText, DictionaryAddIn.ClientName, StringTable.ReadString(39355), False)
                End If
                If _iconApplied Then
                    ' The variable names swap roles here, but table entry 90061 is still the
                    ' second argument, exactly as in the purchase write.
                    secondText = StringTable.ReadString(95411)
                    firstText = StringTable.ReadString(90061)
                    Dim writeResult As String = LookupHandlers.ExecuteWrite(secondText, firstText, DictionaryAddIn.ClientName, StringTable.ReadString(39355), False)
                End If
                ' Both flags are traced even when they are False, after any writes have run.
                Dim purchaseTraceResult As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(4114935), StringTable.ReadString(4115046) & IsPurchaseValid.ToString, StringTable.ReadString(109851))
                Dim iconTraceResult As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(4114935), StringTable.ReadString(4115071) & _iconApplied.ToString, StringTable.ReadString(109851))
            End If
        Catch ex As Exception
            ' This catches failures from the connection, query, traces or writes; the red message
            ' appends ex.Message, and the form still closes afterwards.
            Dim messageResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4115122) & ex.Message, StringTable.ReadString(126998), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub

End Class
End Namespace
