Namespace daltaDex
''' <summary>
''' Sends text to a printer as it is (raw), for label printers that take their own command
''' language: the print spooler gets the bytes unchanged through its command-line client (lp).
''' </summary>
Public Class RawPrinterHelper

    ''' <summary>
    ''' True when the spooler accepted the job; False when it refused it or can't be reached.
    ''' </summary>
    Public Shared Function SendStringToPrinter(ByVal printerName As String, ByVal text As String) As Boolean
        Try
            Dim start As New ProcessStartInfo("lp", "-o raw" & If(String.IsNullOrEmpty(printerName), "", " -d """ & printerName.Replace("""", "") & """"))
            start.UseShellExecute = False
            start.RedirectStandardInput = True
            start.RedirectStandardOutput = True
            start.RedirectStandardError = True
            Using spooler As Process = Process.Start(start)
                Dim bytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
                spooler.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
                spooler.StandardInput.Close()
                spooler.StandardOutput.ReadToEnd()
                spooler.StandardError.ReadToEnd()
                spooler.WaitForExit()
                Return spooler.ExitCode = 0
            End Using
        Catch ex As System.ComponentModel.Win32Exception
            Return False
        End Try
    End Function

End Class
End Namespace
