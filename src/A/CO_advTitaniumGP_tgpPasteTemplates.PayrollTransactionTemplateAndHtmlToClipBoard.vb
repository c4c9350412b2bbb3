' Builds a payroll transaction template as a markup string from resource fragments and places it
' on the Windows clipboard. The template method clears the clipboard, joins the fragments in a
' fixed order behind a heading that carries the running assembly's version, and hands the result
' to the clipboard writer. The writer wraps the text in a header with byte offsets plus start and
' end fragments. It then stores the text either in the HTML clipboard format or as Unicode text,
' depending on a shared clipboard-type setting. Both methods log the failing state and rethrow.
Imports SMA = Microsoft.Office.Interop.Excel
Imports System.Reflection
Imports System.Text
Imports Dexterity.ApplicationHelpers
Imports Dexterity.Utilities
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates


#Region "Excel Templates"

    ''' <summary>
    ''' The output is fixed: the same fragments are always joined in the same order, with only the
    ''' version number varying between builds. Windows Forms clipboard calls need an STA thread, so
    ''' callers must run this on one.
    ''' </summary>
    Public Shared Sub CO_GetPayrollTransactionTemplate()

        Dim BufferOutput As String
        Try
            ' Clearing comes before the string is built, so a failure anywhere later leaves the
            ' clipboard empty rather than holding an earlier copy.
            System.Windows.Forms.Clipboard.Clear()

            BufferOutput = VelveTiaResources.tgpPayrollTransactionTemplate + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString + VelveTiaResources.CqLineBreak
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine1
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine2
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine3
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine4
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine5
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine6
            ' Several fragments appear more than once, such as Line7_1 twice in a row and Line_10
            ' many times, and the order is significant. Reordering or dropping a repeat changes
            ' the layout of the pasted template.
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine7_1
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine7_1
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine8
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine9
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_11_1
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_10
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_10
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_11
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_10
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_13
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_10
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_10
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_10
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_10
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_10
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_15
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_16
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_17
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_11_1
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_17
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_11_1
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_11_1
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_10
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_22
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_23
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_24
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_25
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_26
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_27
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_28
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_29
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_30
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_31
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_32
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_33
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_34
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_35
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_36
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_37
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_38
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_39
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_40
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_41
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_42
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_43
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_44
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_45
            BufferOutput = BufferOutput + VelveTiaResources.tgpPayrollTransactionTemplateLine_53

            ' The finished string goes through the clipboard writer, which adds the header and
            ' wrapper.
            CO_HtmlToClipBoard(BufferOutput)

        Catch ex As Exception
            ' The log receives whatever was built before the failure, which may be a partial
            ' template or Nothing.
            CO_LogErrors(ex, BufferOutput)
            Throw
        End Try

    End Sub

#End Region

#Region "User Defined Subroutines"


    ''' <summary>
    ''' The header is formatted twice. The first pass only measures its byte length, and the second
    ''' fills in real offsets computed from that length and the sizes of the three parts that follow
    ''' it.
    ''' </summary>
    Public Shared Sub CO_HtmlToClipBoard(ByVal sHtml As String)

        Dim header As String
        Dim headerTempString As String
        Dim iHeaderBytes As Integer
        Dim iHtmlBytes As Integer
        Dim iStartHtmlBytes As Integer
        Dim iEndHtmlBytes As Integer
        Dim utf8 As Encoding
        Dim startHtml As String
        Dim endHtml As String
        Dim finalString As String
        Dim exception1 As Exception
        Try
            Try
                utf8 = Encoding.UTF8

                header = VelveTiaResources.HtmlHeader
                ' The start fragment embeds the encoding's web name, so it declares the same UTF-8
                ' encoding that is used for every byte count below.
                startHtml = VelveTiaResources.StartHtml1 & utf8.WebName & VelveTiaResources.StartHtml2
                endHtml = VelveTiaResources.EndHtml

                ' Formatting with four zeros gives the header's size before the real numbers are
                ' known. The offsets stay correct only if the header formats to the same byte
                ' length when those zeros are replaced.
                headerTempString = String.Format(header, New Object() {0, 0, 0, 0})
                iHeaderBytes = utf8.GetByteCount(headerTempString)
                iStartHtmlBytes = utf8.GetByteCount(startHtml)
                ' The counts are UTF-8 bytes, not characters, so each non-ASCII character in the
                ' text adds more than one to the offsets.
                iHtmlBytes = utf8.GetByteCount(sHtml)
                iEndHtmlBytes = utf8.GetByteCount(endHtml)
                ' Example: with a header of 105 bytes, a start fragment of 40, a body of 1000 and
                ' an end fragment of 20, the four values are 105, 1165, 145 and 1145. These are
                ' the header size, the total size, the body's start and the body's end.
                finalString = String.Format(header, New Object() {iHeaderBytes, iHeaderBytes + iStartHtmlBytes + iHtmlBytes + iEndHtmlBytes, iHeaderBytes + iStartHtmlBytes, iHeaderBytes + iStartHtmlBytes + iHtmlBytes}) & startHtml & sHtml & endHtml


                ' When the shared setting equals the cqXml resource, the text is stored in the
                ' HTML format; any other value stores the same string, header included, as plain
                ' Unicode text.
                If CO_advTitaniumGP_TitaniumGP.CO_ClipboardType = VelveTiaResources.cqXml Then
                    System.Windows.Forms.Clipboard.SetText(finalString, System.Windows.Forms.TextDataFormat.Html)

                Else
                    System.Windows.Forms.Clipboard.SetData(System.Windows.Forms.DataFormats.UnicodeText, finalString)
                End If
            Catch exception1
                Throw
            End Try
        Catch ex As Exception
            ' Every local is logged. Those not reached before the failure show as Nothing or zero,
            ' which shows how far the method got.
            CO_LogErrors(ex, New Object() {sHtml, header, headerTempString, iHeaderBytes, iHtmlBytes, iStartHtmlBytes, iEndHtmlBytes, utf8, startHtml, endHtml, finalString, exception1})
            Throw
        End Try

    End Sub


#End Region


End Class
End Namespace
