Imports System.IO
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports GP = Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Office.Interop
Imports System.Runtime.CompilerServices
Imports System.Security.Permissions
Imports System.Xml.Serialization
Imports System.Net
Imports System.Net.Mail
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

    Public Shared Sub CO_PriceSheetFind(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim skippedRows As Integer = 0
            Const luTitle As String = "Locate Item Number"
            Dim priceSheetWork As Global.Microsoft.Dexterity.Applications.DynamicsDictionary.IvExtPricingPriceSheetWorkTable = CO_advTitaniumGP_TitaniumGP.CO_tn_frmPriceSheetMnt.Tables.IvExtPricingPriceSheetWork
            'lookup dialog
            Dim retVal = InputBox("Item Number (or part of)", luTitle, "", 450, 103)
            priceSheetWork.Key = 1 : priceSheetWork.PriceSheetId.Value = CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetId.Value.ToString().Trim()
            Dim status As TableError = priceSheetWork.GetFirst()
            Do While status = TableError.NoError
                If priceSheetWork.ItemNumber.Value.ToString.ToUpper.Contains(retVal.ToUpper) Then
                    Exit Do
                End If
                skippedRows += 1
                status = priceSheetWork.GetNext()
            Loop
            If status = TableError.NoError Then
                Dim Doc, w As String
                Dim sum As Integer
                w = ""
                Doc = ""
                Dim docDictionary As Object
                docDictionary = CreateObject("Scripting.Dictionary")
                Doc += "<table>"
                Doc += "<tr>"
                Doc += "<td>Item</td>"
                Doc += "<td>Date</td>"
                Doc += "<td>Item</td>"
                Doc += "<td>Expression</td>"
                Doc += "<td>Item</td>"
                Doc += "<td>Currency</td>"
                Doc += "<td>Item</td>"
                sum = docDictionary.Add(Doc, w)
            End If
            priceSheetWork.Close()
        Catch
            Throw
        End Try
    End Sub
#Region "down"


    Public Sub CO_DownloadZip(ByVal strURL As String, ByVal strFile As String)
        Try
            Dim intLength As Integer
            Dim objHttpWebRequest As HttpWebRequest = DirectCast(HttpWebRequest.Create(strURL), HttpWebRequest)

            objHttpWebRequest.Method = "GET"
            Using objWebResponse As HttpWebResponse = DirectCast(objHttpWebRequest.GetResponse(), HttpWebResponse)

            If objWebResponse.ContentType <> "application/zip" Then
                MessageBox.Show("Your result is not formatted as expected")
            Else
                MessageBox.Show("Trying to download " & objWebResponse.ContentType.ToString())
            End If
            intLength = CType(objWebResponse.ContentLength, Integer)
            MessageBox.Show("Object length = " & intLength.ToString())
            Using stream As Stream = objWebResponse.GetResponseStream()
                Using FileStream As New FileStream("c:\" + strFile, FileMode.Create)
                    stream.CopyTo(FileStream)
                End Using
                Dim curDir = "c:\Reports\"
                Dim directoryInfo As New DirectoryInfo(curDir)
                For Each fi As FileInfo In directoryInfo.GetFiles("*.gz")
                    Call CO_Decompress(fi)
                Next
            End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_Decompress(ByVal fi As FileInfo)
        Try
            Using inFile = fi.OpenRead()
                Dim curFile = fi.FullName
                Dim origName As String = curFile.Remove(curFile.Length - fi.Extension.Length)

                Using outFile = File.Create(origName)
                    Using decompress = New System.IO.Compression.GZipStream(inFile, System.IO.Compression.CompressionMode.Decompress)
                        Dim buffer As Byte() = New Byte(4095) {}
                        Dim numRead As Integer

                        numRead = decompress.Read(buffer, 0, buffer.Length)

                        While numRead <> 0
                            outFile.Write(buffer, 0, numRead)
                            numRead = decompress.Read(buffer, 0, buffer.Length)
                        End While

                    End Using
                End Using
            End Using
        Catch
            Throw
        End Try
    End Sub
#End Region
#Region "misc"


    Public Shared Function CO_ReplaceCI(ByVal [string] As String, ByVal oldValue As String, ByVal newValue As String, ByVal Optional comparisonType As System.StringComparison = StringComparison.CurrentCultureIgnoreCase) As String
        Try
            Dim result As String
            Dim currentIndex As Integer = 0

            Do While True
                currentIndex = [string].IndexOf(oldValue, currentIndex, comparisonType)

                If currentIndex = -1 Then
                    Exit Do
                End If

                [string] = [string].Substring(0, currentIndex) & newValue & [string].Substring(currentIndex + oldValue.Length)
                currentIndex += newValue.Length
            Loop

            result = [string]
            Return result
        Catch
            Throw
        End Try
    End Function

    Public Shared Function CO_GetIPv4Address(Optional ByVal HostName As String = "") As String
        Try
            CO_GetIPv4Address = String.Empty
            Dim lookupName As String
            If HostName = "" Then
                lookupName = System.Net.Dns.GetHostName()
            Else
                lookupName = HostName
            End If
            Dim myHost As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(lookupName)
            For Each tmpIpAddress As System.Net.IPAddress In myHost.AddressList
                If tmpIpAddress.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                    CO_GetIPv4Address = tmpIpAddress.ToString
                End If
            Next
        Catch ex As Exception
            Err.Clear()
            CO_GetIPv4Address = ""
        End Try
    End Function

    Public Shared Function CO_HasRunningProcesses() As Boolean
        Try
        Catch
            Throw
        End Try
    End Function

#End Region
End Class
End Namespace
