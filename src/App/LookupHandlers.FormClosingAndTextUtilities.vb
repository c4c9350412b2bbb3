' Closes groups of shared add-in forms that are open and have no unsaved changes, and supplies
' small helpers: sending text to an external command through a late-bound COM object,
' case-insensitive replacement, and a local IPv4 lookup. Every form closer follows one pattern.
' For each form held on DictionaryAddIn it checks IsChanged and IsOpen, and calls Close only when
' the form is open and unchanged, so forms with edits stay open. The closers touch no state except
' those shared form instances and return True once every check and Close completes. The utilities
' share no state and can be called in any order.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.VisualBasic.CompilerServices

Namespace App
Partial Friend Class LookupHandlers

#Region "Form Closer Versions"

    ''' <summary>
    ''' Closes the dimension code form only if it is open and unchanged. It returns True when the
    ''' check and any Close complete; if either throws, the exception is swallowed and the function
    ''' reaches End Function, returning the default False.
    ''' </summary>
    Friend Shared Function TryCloseForm(ByRef p_data As DataTable) As Boolean
        Dim L_sFunctionName As String = ""

        Try
            ' And does not short-circuit, so IsChanged and IsOpen are both read even when the
            ' first already decides the result; a form with IsChanged True is left open whatever
            ' IsOpen says.
            If Not DictionaryAddIn.DimensionCodeForm.IsChanged And DictionaryAddIn.DimensionCodeForm.IsOpen Then
                DictionaryAddIn.DimensionCodeForm.Close()
            End If
            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Same pattern as TryCloseForm, applied to the customer notes form.
    ''' </summary>
    Friend Shared Function TryCloseSecondForm(ByRef p_data As DataTable) As Boolean
        Dim L_sFunctionName As String = ""

        Try
            If Not DictionaryAddIn.CustomerNotesForm.IsChanged And DictionaryAddIn.CustomerNotesForm.IsOpen Then
                DictionaryAddIn.CustomerNotesForm.Close()
            End If
            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Checks nine forms in a fixed order. An exception from any one jumps to the Catch, so the
    ''' forms after it are not checked and the result is False, while forms already closed stay
    ''' closed.
    ''' </summary>
    Friend Shared Function CloseAllPendingForms(ByRef p_data As DataTable) As Boolean
        Dim L_sFunctionName As String = ""

        Try
            If Not DictionaryAddIn.ServiceEntryForm.IsChanged And DictionaryAddIn.ServiceEntryForm.IsOpen Then
                DictionaryAddIn.ServiceEntryForm.Close()
            End If
            If Not DictionaryAddIn.TransferEntryForm.IsChanged And DictionaryAddIn.TransferEntryForm.IsOpen Then
                DictionaryAddIn.TransferEntryForm.Close()
            End If
            If Not DictionaryAddIn.RmaUpdateForm.IsChanged And DictionaryAddIn.RmaUpdateForm.IsOpen Then
                DictionaryAddIn.RmaUpdateForm.Close()
            End If
            If Not DictionaryAddIn.RtvMaintenanceForm.IsChanged And DictionaryAddIn.RtvMaintenanceForm.IsOpen Then
                DictionaryAddIn.RtvMaintenanceForm.Close()
            End If
            If Not DictionaryAddIn.RtvReceivingForm.IsChanged And DictionaryAddIn.RtvReceivingForm.IsOpen Then
                DictionaryAddIn.RtvReceivingForm.Close()
            End If
            If Not DictionaryAddIn.RtvShippingMultiUserForm.IsChanged And DictionaryAddIn.RtvShippingMultiUserForm.IsOpen Then
                DictionaryAddIn.RtvShippingMultiUserForm.Close()
            End If
            If Not DictionaryAddIn.RtvCloseForm.IsChanged And DictionaryAddIn.RtvCloseForm.IsOpen Then
                DictionaryAddIn.RtvCloseForm.Close()
            End If
            If Not DictionaryAddIn.ContractMaintenanceForm.IsChanged And DictionaryAddIn.ContractMaintenanceForm.IsOpen Then
                DictionaryAddIn.ContractMaintenanceForm.Close()
            End If
            If Not DictionaryAddIn.SerialMaintenanceForm.IsChanged And DictionaryAddIn.SerialMaintenanceForm.IsOpen Then
                DictionaryAddIn.SerialMaintenanceForm.Close()
            End If

            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Closes the book and general maintenance forms under the same open-and-unchanged rule, in
    ''' that order.
    ''' </summary>
    Friend Shared Function CloseFormPair(ByRef p_data As DataTable) As Boolean
        Dim L_sFunctionName As String = ""

        Try
            If Not DictionaryAddIn.BookMaintenanceForm.IsChanged And DictionaryAddIn.BookMaintenanceForm.IsOpen Then
                DictionaryAddIn.BookMaintenanceForm.Close()
            End If
            If Not DictionaryAddIn.GeneralMaintenanceForm.IsChanged And DictionaryAddIn.GeneralMaintenanceForm.IsOpen Then
                DictionaryAddIn.GeneralMaintenanceForm.Close()
            End If

            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Applies the rule to GroupDForm1 through GroupDForm9 in numeric order; a failure partway
    ''' leaves the later forms untouched and yields False.
    ''' </summary>
    Friend Shared Function CloseFormGroupD(ByRef p_data As DataTable) As Boolean
        Dim L_sFunctionName As String = ""

        Try
            If Not DictionaryAddIn.GroupDForm1.IsChanged And DictionaryAddIn.GroupDForm1.IsOpen Then
                DictionaryAddIn.GroupDForm1.Close()
            End If
            If Not DictionaryAddIn.GroupDForm2.IsChanged And DictionaryAddIn.GroupDForm2.IsOpen Then
                DictionaryAddIn.GroupDForm2.Close()
            End If
            If Not DictionaryAddIn.GroupDForm3.IsChanged And DictionaryAddIn.GroupDForm3.IsOpen Then
                DictionaryAddIn.GroupDForm3.Close()
            End If
            If Not DictionaryAddIn.GroupDForm4.IsChanged And DictionaryAddIn.GroupDForm4.IsOpen Then
                DictionaryAddIn.GroupDForm4.Close()
            End If
            If Not DictionaryAddIn.GroupDForm5.IsChanged And DictionaryAddIn.GroupDForm5.IsOpen Then
                DictionaryAddIn.GroupDForm5.Close()
            End If
            If Not DictionaryAddIn.GroupDForm6.IsChanged And DictionaryAddIn.GroupDForm6.IsOpen Then
                DictionaryAddIn.GroupDForm6.Close()
            End If
            If Not DictionaryAddIn.GroupDForm7.IsChanged And DictionaryAddIn.GroupDForm7.IsOpen Then
                DictionaryAddIn.GroupDForm7.Close()
            End If
            If Not DictionaryAddIn.GroupDForm8.IsChanged And DictionaryAddIn.GroupDForm8.IsOpen Then
                DictionaryAddIn.GroupDForm8.Close()
            End If
            If Not DictionaryAddIn.GroupDForm9.IsChanged And DictionaryAddIn.GroupDForm9.IsOpen Then
                DictionaryAddIn.GroupDForm9.Close()
            End If

            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Same as CloseFormGroupD, for the six GroupB forms.
    ''' </summary>
    Friend Shared Function CloseFormGroupB(ByRef p_data As DataTable) As Boolean
        Dim L_sFunctionName As String = ""

        Try
            If Not DictionaryAddIn.GroupBForm1.IsChanged And DictionaryAddIn.GroupBForm1.IsOpen Then
                DictionaryAddIn.GroupBForm1.Close()
            End If
            If Not DictionaryAddIn.GroupBForm2.IsChanged And DictionaryAddIn.GroupBForm2.IsOpen Then
                DictionaryAddIn.GroupBForm2.Close()
            End If
            If Not DictionaryAddIn.GroupBForm3.IsChanged And DictionaryAddIn.GroupBForm3.IsOpen Then
                DictionaryAddIn.GroupBForm3.Close()
            End If
            If Not DictionaryAddIn.GroupBForm4.IsChanged And DictionaryAddIn.GroupBForm4.IsOpen Then
                DictionaryAddIn.GroupBForm4.Close()
            End If
            If Not DictionaryAddIn.GroupBForm5.IsChanged And DictionaryAddIn.GroupBForm5.IsOpen Then
                DictionaryAddIn.GroupBForm5.Close()
            End If
            If Not DictionaryAddIn.GroupBForm6.IsChanged And DictionaryAddIn.GroupBForm6.IsOpen Then
                DictionaryAddIn.GroupBForm6.Close()
            End If

            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Same as CloseFormGroupD, for the four GroupC forms.
    ''' </summary>
    Friend Shared Function CloseFormGroupC(ByRef p_data As DataTable) As Boolean
        Dim L_sFunctionName As String = ""

        Try
            If Not DictionaryAddIn.GroupCForm1.IsChanged And DictionaryAddIn.GroupCForm1.IsOpen Then
                DictionaryAddIn.GroupCForm1.Close()
            End If
            If Not DictionaryAddIn.GroupCForm2.IsChanged And DictionaryAddIn.GroupCForm2.IsOpen Then
                DictionaryAddIn.GroupCForm2.Close()
            End If
            If Not DictionaryAddIn.GroupCForm3.IsChanged And DictionaryAddIn.GroupCForm3.IsOpen Then
                DictionaryAddIn.GroupCForm3.Close()
            End If
            If Not DictionaryAddIn.GroupCForm4.IsChanged And DictionaryAddIn.GroupCForm4.IsOpen Then
                DictionaryAddIn.GroupCForm4.Close()
            End If

            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Single-form closer for the prepayment entry form, following the TryCloseForm pattern.
    ''' </summary>
    Friend Shared Function TryCloseThirdForm(ByRef p_data As DataTable) As Boolean
        Dim L_sFunctionName As String = ""

        Try
            If Not DictionaryAddIn.PrePaymentEntryForm.IsChanged And DictionaryAddIn.PrePaymentEntryForm.IsOpen Then
                DictionaryAddIn.PrePaymentEntryForm.Close()
            End If

            Return True
        Catch ex As Exception

        End Try
    End Function
#End Region

#Region "External Tool"

    ''' <summary>
    ''' Writes the text to a temporary file and builds a command line that refers to that file. It
    ''' runs the command through a late-bound method on a COM object whose ProgID and method name
    ''' come from StringTable, then shows the returned error text when the exit code is not zero.
    ''' </summary>
    Friend Shared Sub ShowTextInExternalTool(ByVal text As String)
        Dim shell As Object = CreateObject(StringTable.ReadString(842539), "")
        Dim errorText As String
        Dim exitCode As Integer
        Dim command As String
        ' GetTempFileName creates an empty file with a unique name, which WriteAllText then
        ' overwrites with the text.
        Dim tempFile As String = Path.GetTempFileName()
        errorText = ""
        File.WriteAllText(tempFile, text)
        command = ""
        command += StringTable.ReadString(843807)
        ' The temp file path is placed between two fixed pieces, so the command always names the
        ' file just written.
        command = command & StringTable.ReadString(843858) & tempFile & StringTable.ReadString(843883)
        command += StringTable.ReadString(843894)
        command += StringTable.ReadString(843957)
        command += StringTable.ReadString(844004)
        Dim args As Object() = New Object() {command, errorText}
        ' Both entries set to True ask LateGet to copy values written by the callee back into
        ' args, which is how error text set by the COM method reaches errorText.
        Dim copyBack As Boolean() = New Boolean() {True, True}
        Dim result As Object = NewLateBinding.LateGet(shell, Nothing, StringTable.ReadString(843439), args, Nothing, Nothing, copyBack)
        If copyBack(0) Then
            command = CStr(args(0))
        End If
        If copyBack(1) Then
            errorText = CStr(args(1))
        End If
        ' The late-bound result is read as an Integer exit code; zero is taken as success and no
        ' message is shown.
        exitCode = CInt(result)
        If exitCode <> 0 Then
            MessageBox.Show(StringTable.ReadString(844616) & errorText, StringTable.ReadString(9819))
        End If
        ' From here on any error is ignored, so a failed delete of the temp file never raises, and
        ' Err.Clear resets the error state before the Sub returns.
        On Error Resume Next
        File.Delete(tempFile)
        Err.Clear()
    End Sub

#End Region

#Region "Replace Ignoring Case"

    ''' <summary>
    ''' Replaces every occurrence of oldValue with newValue using the given comparison. It
    ''' repeatedly searches from the position just after the last insertion and rebuilds the string
    ''' around each match.
    ''' </summary>
    Friend Shared Function ReplaceAllIgnoreCase(ByVal source As String, ByVal oldValue As String, ByVal newValue As String, Optional ByVal comparison As StringComparison = StringComparison.CurrentCultureIgnoreCase) As String
        Dim index As Integer = 0
        ' An empty or Nothing search value would match at every position, so the source is
        ' returned unchanged.
        If String.IsNullOrEmpty(oldValue) Then
            Return source
        End If
        Do
            index = source.IndexOf(oldValue, index, comparison)
            If index = -1 Then
                Exit Do
            End If
            ' Example with source aXA, oldValue a and newValue bb: the match at 0 gives bbXA and
            ' index becomes 2. The ignore-case search then finds A at 3, giving bbXbb with index
            ' 5, and the next search returns -1.
            source = source.Substring(0, index) & newValue & source.Substring(index + oldValue.Length)
            ' Resuming after the inserted text stops the loop from matching inside newValue, so
            ' replacing a with aa ends instead of growing forever.
            index = index + newValue.Length
        Loop
        Return source
    End Function

#End Region

#Region "Get Local IP Address"

    ''' <summary>
    ''' Resolves the given host, or the local machine when none is given, and returns the text of an
    ''' IPv4 address from its address list.
    ''' </summary>
    Friend Shared Function GetLocalIPv4Address(Optional ByVal sHostName As String = "") As String
        Dim address As IPAddress
        Dim ipHostInfo As IPHostEntry
        Dim sIPAddress As String
        Dim sHost As String
        Try
            sIPAddress = String.Empty
            ' In Visual Basic, Nothing compares equal to an empty string here, so a Nothing
            ' argument also falls back to Dns.GetHostName.
            If sHostName = "" Then

                sHost = Dns.GetHostName()
            Else
                sHost = sHostName
            End If
            ipHostInfo = Dns.GetHostEntry(sHost)
            ' The loop does not stop at the first match, so when the host has several IPv4
            ' addresses the last one in AddressList is returned.
            For Each address In ipHostInfo.AddressList
                If address.AddressFamily = AddressFamily.InterNetwork Then

                    sIPAddress = address.ToString
                End If
            Next address
        Catch ex As Exception
            ' Any resolution failure clears the error and yields an empty string, the same result
            ' as a host with no IPv4 address.
            Err.Clear()
            sIPAddress = ""
        End Try
        Return sIPAddress
    End Function

#End Region

    ''' <summary>
    ''' Always returns False, whatever the caller's state.
    ''' </summary>
    Friend Shared Function ReturnFalse() As Boolean
        Return False
    End Function

End Class
End Namespace
