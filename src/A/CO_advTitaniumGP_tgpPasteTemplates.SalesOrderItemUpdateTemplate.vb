' Builds an HTML snippet describing one sales order item from a stored procedure row and places it
' on the Windows clipboard for pasting. CO_GetSalesOrderItemUpdateTemplate opens the shared
' connection held by CO_advTitaniumGP_TitaniumGP and runs the procedure. It copies up to ten
' trimmed column values into local strings and closes the reader. It then assembles the HTML from
' those strings and hands it to CO_HtmlToClipBoard. Blank or missing columns become a placeholder,
' so every value slot in the output receives some markup, and only the first returned row is used.
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Data.SqlClient


Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates


#Region "Paste Templates"

    ''' <summary>
    ''' Takes no input and returns nothing; its only output is the clipboard content. A failing
    ''' connection or query raises out of the method before the clipboard is cleared.
    ''' </summary>
    Public Shared Sub CO_GetSalesOrderItemUpdateTemplate()

        ' The Using block disposes the command when the method ends, including when an exception
        ' escapes.
        Using oCmd As New SqlCommand()
        ' Starts False because 2000 does not equal 1. It is set True only when the reader yields a
        ' row, so it works as the flag that gates reading the columns.
        Dim bLimitHTMLwidth As Boolean = CInt(2000) = 1
        Dim sSQL As String = "CO_AdvSORQTransactionEntry_select_template202110"

        Dim sHTML As String


        ' Each field starts as the placeholder, so every slot still gets a value when the
        ' procedure returns no rows.
        Dim sInventoryNumber As String = "&nbsp;<br />"
        Dim sVendorItemNumber As String = "&nbsp;<br />"
        Dim sDescription As String = "&nbsp;<br />"
        Dim sQuantity As String = "&nbsp;<br />"
        Dim sQuantityToInvoice As String = "&nbsp;<br />"
        Dim sUnitOfMeasure As String = "&nbsp;<br />"
        Dim sLocationCode As String = "&nbsp;<br />"
        Dim sItemNumberLineOne As String = "&nbsp;<br />"
        Dim sItemNumberLineTwo As String = "&nbsp;<br />"
        Dim sItemNumberLineThree As String = "&nbsp;<br />"

        ' Must run before the command takes CO_sConn, because the command is bound to that shared
        ' connection on the next lines.
        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(2000)

        oCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
        oCmd.CommandType = CommandType.StoredProcedure

        ' With CommandType set to StoredProcedure, sSQL is sent as a procedure name rather than as
        ' SQL text.
        oCmd.CommandText = sSQL
        ' The reader is disposed at the inner End Using, so the column values are copied into
        ' strings first and the rest of the HTML is built from those copies.
        Using oRs As SqlDataReader = oCmd.ExecuteReader()
        ' Read is called once, so when several rows come back only the first is used. When none
        ' come back, the flag stays False and the placeholders remain.
        If oRs.Read Then
            bLimitHTMLwidth = True
        End If

        ' Clearing happens only after the query has succeeded and before the new content is set.
        ' The WinForms Clipboard class requires an STA thread and throws otherwise.
        Clipboard.Clear()
        ' The header joins the window name from CO_sWNSalesTransactionEntry with the running
        ' assembly's version in Major.Minor.Build.Revision form.
        sHTML = "" & CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry & "" & Assembly.GetExecutingAssembly().GetName().Version.ToString() & ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""

        If bLimitHTMLwidth Then

            ' Each column goes through ToString and Trim, and a DBNull gives an empty string, so
            ' both null and whitespace-only values fall back to the placeholder. For example, "
            ' A100 " becomes "A100", while "   " becomes "&nbsp;<br />".
            If Not oRs("ItemNo1").ToString.Trim = "" Then
                sInventoryNumber = oRs("ItemNo1").ToString.Trim
            Else
                sInventoryNumber = "&nbsp;<br />"
            End If

            If Not oRs("VendItemno").ToString.Trim = "" Then
                sVendorItemNumber = oRs("VendItemno").ToString.Trim
            Else
                sVendorItemNumber = "&nbsp;<br />"
            End If

            If Not oRs("ItemDesc").ToString.Trim = "" Then
                sDescription = oRs("ItemDesc").ToString.Trim
            Else
                sDescription = "&nbsp;<br />"
            End If

            If Not oRs("Quantity").ToString.Trim = "" Then
                sQuantity = oRs("Quantity").ToString.Trim
            Else
                sQuantity = "&nbsp;<br />"
            End If

            ' The CO_NoteToPrint column feeds sQuantityToInvoice, and the three cComment columns
            ' below feed the three sItemNumberLine variables. The output order at the end follows
            ' the variables, not the column names.
            If Not oRs("CO_NoteToPrint").ToString.Trim = "" Then
                sQuantityToInvoice = oRs("CO_NoteToPrint").ToString.Trim
            Else
                sQuantityToInvoice = "&nbsp;<br />"
            End If

            If Not oRs("U_M").ToString.Trim = "" Then
                sUnitOfMeasure = oRs("U_M").ToString.Trim
            Else
                sUnitOfMeasure = "&nbsp;<br />"
            End If

            If Not oRs("LOCNCODE").ToString.Trim = "" Then
                sLocationCode = oRs("LOCNCODE").ToString.Trim
            Else
                sLocationCode = "&nbsp;<br />"
            End If

            If Not oRs("cComment_1").ToString.Trim = "" Then
                sItemNumberLineOne = oRs("cComment_1").ToString.Trim
            Else
                sItemNumberLineOne = "&nbsp;<br />"
            End If

            If Not oRs("cComment_2").ToString.Trim = "" Then
                sItemNumberLineTwo = oRs("cComment_2").ToString.Trim
            Else
                sItemNumberLineTwo = "&nbsp;<br />"
            End If

            If Not oRs("cComment_3").ToString.Trim = "" Then
                sItemNumberLineThree = oRs("cComment_3").ToString.Trim
            Else
                sItemNumberLineThree = "&nbsp;<br />"
            End If

        End If
        End Using

        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        ' The ten values are appended in a fixed order, from the inventory number first to the
        ' third comment line last. Reordering these lines changes where each value lands in the
        ' pasted template.
        sHTML = sHTML & "" & sInventoryNumber & ""
        sHTML = sHTML & "" & sVendorItemNumber & ""
        sHTML = sHTML & "" & sDescription & ""
        sHTML = sHTML & "" & sQuantity & ""
        sHTML = sHTML & "" & sQuantityToInvoice & ""
        sHTML = sHTML & "" & sUnitOfMeasure & ""
        sHTML = sHTML & "" & sLocationCode & ""
        sHTML = sHTML & "" & sItemNumberLineOne & ""
        sHTML = sHTML & "" & sItemNumberLineTwo & ""
        sHTML = sHTML & "" & sItemNumberLineThree & ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""
        sHTML &= ""

        ' Passes the assembled markup to CO_HtmlToClipBoard as the method's last step, after the
        ' reader has closed and while the command is still in scope.
        CO_HtmlToClipBoard(sHTML)

        End Using
    End Sub


#End Region


End Class

End Namespace
