Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "Inventory Transfer"
    Public Shared Sub CO_InvTransferEntryPaste(ByVal e As Object, ByVal g As EventArgs)
        Dim cmd As New SqlClient.SqlCommand
        Dim r As Boolean
        Dim dt As New DataTable
        Dim FirstItem As Boolean
        Dim ItemNMBR As Boolean
        Dim TrfQTY As Boolean
        Dim UOFM As Boolean
        Dim ItemUpdate As Boolean
        Dim LocnCodeTRFFROM As Boolean
        Dim LocnCodeTRFTO As Boolean
        Dim BatchNumb As String = ""
        Dim ColArray() As String
        Dim Align() As String
        Dim QtyBase() As Integer
        Dim IvDocumentNumber As String
        Dim LocnCodeTRFFROMStr As String
        Dim LocnCodeTRFTOStr As String
        Dim DocNumberInClipboard As Integer
        Dim ColName As String
        Dim FieldValue As String
        Dim i As Integer

        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(200139), CO_advTitaniumGP_TitaniumGP.CO_advresourceString(79972), _
                                                0, 3, 0, Color.Red, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(16354))
            GoTo EndSub
        End If


        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dt) Then

            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(332997), CO_advTitaniumGP_TitaniumGP.CO_advresourceString(333237), 1, 14, 2) = 1 Then
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetInventoryTransferTemplate()
            End If
            GoTo EndSub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(80009), CO_advTitaniumGP_TitaniumGP.CO_advresourceString(80245), _
                                                0, 5, "", Nothing, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(16354))
            GoTo EndSub
        End If


        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(80292), CO_advTitaniumGP_TitaniumGP.CO_advresourceString(80245), _
                                                0, 3, "", Nothing, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(16354))
            GoTo EndSub
        End If

        DocNumberInClipboard = 0
        For i = 0 To CInt(dt.Columns.Count - 1)
            If CO_advTitaniumGP_TitaniumGP.CO_advresourceString(200598).Contains(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(0)(i).ToString)) And dt.Rows(0)(i).ToString.Trim.Length > 0 Then DocNumberInClipboard = 1
        Next

        If DocNumberInClipboard = 0 Then
            If CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.BatchNumber.Value.Trim = "" _
                Or CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentNumber.Value.Trim = "" _
                Or CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentType.Value.ToString.Trim = "" Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530369), CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530707), _
                                                    0, 3, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428237), Color.Gold, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(16354))
                GoTo EndSub
            End If
        End If

        r = False
        FirstItem = False
        ItemNMBR = False
        TrfQTY = False
        UOFM = False
        ItemUpdate = False
        LocnCodeTRFFROM = False
        LocnCodeTRFTO = False
        ReDim ColArray(35)
        ReDim QtyBase(35)
        ReDim Align(35)

        ColArray(0) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83892)
        ColArray(1) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428472)
        ColArray(2) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(211059)
        ColArray(3) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84200)
        ColArray(4) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84234)
        ColArray(5) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83541)
        ColArray(6) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(327730)
        ColArray(7) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(333935)
        ColArray(8) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(333983)
        ColArray(9) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428428)
        ColArray(10) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(334004)
        ColArray(11) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84290)
        ColArray(12) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84305)
        ColArray(13) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428373)
        ColArray(14) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(205411)
        ColArray(15) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(204879)
        ColArray(16) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(334037)
        ColArray(17) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428284)
        ColArray(18) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428301)
        ColArray(19) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83558)
        ColArray(20) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428415)
        ColArray(21) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428392)
        ColArray(22) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428318)
        ColArray(23) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(205386)
        ColArray(24) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83575)
        ColArray(25) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530796)
        ColArray(26) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530819)
        ColArray(27) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428254)
        ColArray(28) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(204921)
        ColArray(29) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530838)
        ColArray(30) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176086)
        ColArray(31) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176105)
        ColArray(32) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176124)
        ColArray(33) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176143)
        ColArray(34) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176162)
        ColArray(35) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(204912)

        Align(0) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(1) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156584)
        Align(2) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(3) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(4) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(5) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(6) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(7) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(8) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(9) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(10) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(11) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(12) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(13) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(14) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156584)
        Align(15) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(16) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(17) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(18) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(19) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(20) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156584)
        Align(21) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(22) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(23) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(24) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(25) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(26) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(27) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(28) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774)
        Align(29) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156584)
        Align(30) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(31) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(32) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(33) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(34) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)
        Align(35) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156750)

        QtyBase(0) = 17
        QtyBase(1) = 0
        QtyBase(2) = 0
        QtyBase(3) = 31
        QtyBase(4) = 0
        QtyBase(5) = 9
        QtyBase(6) = 11
        QtyBase(7) = 11
        QtyBase(8) = 11
        QtyBase(9) = 11
        QtyBase(10) = 31
        QtyBase(11) = 0
        QtyBase(12) = 0
        QtyBase(13) = 21
        QtyBase(14) = 0
        QtyBase(15) = 21
        QtyBase(16) = 15
        QtyBase(17) = 0
        QtyBase(18) = 0
        QtyBase(19) = 15
        QtyBase(20) = 0
        QtyBase(21) = 0
        QtyBase(22) = 0
        QtyBase(23) = 0
        QtyBase(24) = 0
        QtyBase(25) = 0
        QtyBase(26) = 0
        QtyBase(27) = 0
        QtyBase(28) = 21
        QtyBase(29) = 21
        QtyBase(30) = 31
        QtyBase(31) = 31
        QtyBase(32) = 31
        QtyBase(33) = 15
        QtyBase(34) = 31
        QtyBase(35) = 0

        Try
            '!!!!!!!! Ajuste para corregir errores en nombramiento de columnas
            For i = 0 To CInt(dt.Columns.Count - 1)
                ColName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(0)(i).ToString)
                If CO_advTitaniumGP_TitaniumGP.CO_advresourceString(200598).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83892)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428731).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428472)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530855).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(211059)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530916).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84200)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428884).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84234)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(334082).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83541)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(334151).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(327730)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531058).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428428)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(430489).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(334004)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531147).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(204912)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531198).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84290)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(430339).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428373)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(430667).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(205411)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(334987).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(204879)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(335129).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(334037)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(429206).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428284)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(429477).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428301)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531225).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83558)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(430720).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428415)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(430590).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428392)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531274).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428318)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(210344).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(205386)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(335267).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83575)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531345).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428341)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531432).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84305)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531451).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530796)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531665).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530819)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(531859).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(333935)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532059).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(333983)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532174).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428254)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532271).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(204921)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532320).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(530838)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532361).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176086)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532412).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176105)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532463).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176124)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532514).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176143)
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532565).Contains(ColName) And ColName.Length > 0 Then
                    dt.Columns(i).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(176162)
                End If
            Next
            '!!!!!!!!!!!
            '!!!!!!! Validaciones paste row por row

            IvDocumentNumber = CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString
            LocnCodeTRFFROMStr = CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.LocalFromDefaultSite.Value.ToString.Trim 'From_Site
            LocnCodeTRFTOStr = CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.LocalToDefaultSite.Value.ToString.Trim 'To_Site
            If dt.Columns.IndexOf(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83541)) = -1 _
                Or dt.Columns.IndexOf(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428254)) = -1 _
                Or dt.Columns.IndexOf(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(333935)) = -1 And LocnCodeTRFFROMStr.ToString.Trim = "" _
                Or dt.Columns.IndexOf(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(333983)) = -1 And LocnCodeTRFTOStr.ToString.Trim = "" Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(335366), CO_advTitaniumGP_TitaniumGP.CO_advresourceString(335566), _
                                                    0, 3, "", Nothing, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(16354))
                GoTo EndSub
            End If
            '!!!!!!!!!!!
            ''''''''''''''''''''''''''
            For i = 0 To CInt(ColArray.Length - 1)
                If dt.Columns.IndexOf(ColArray(i)) = -1 Then
                    Dim col As DataColumn = dt.Columns.Add(ColArray(i))
                End If
            Next
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            cmd.CommandType = CommandType.Text
            Dim sSQL As String
            sSQL = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(431560)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532616)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(532780)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(337441)
            Dim DocNmbr As Integer = 0
            Dim PostgNmbr As Integer = 0
            BatchNumb = ""
            For ord_step As Integer = 1 To CInt(dt.Rows.Count - 1)

                dt.Rows(ord_step)(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84234)) = 16384 * ord_step

                sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(534952)

                For i = 0 To CInt(ColArray.Length - 1)
                    sSQL += ColArray(i).ToString.Trim & CO_advTitaniumGP_TitaniumGP.CO_advresourceString(94134)
                Next

                sSQL = Mid(sSQL, 1, Len(sSQL) - 18) & CO_advTitaniumGP_TitaniumGP.CO_advresourceString(217919)


                If (dt.Rows(ord_step)(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84200)).ToString.Trim <> "") And (BatchNumb <> dt.Rows(ord_step)(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84200)).ToString.ToUpper.Trim) Or dt.Rows(ord_step)(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84200)).ToString.Trim = "" And (dt.Rows(ord_step)(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(83892)).ToString.Trim <> "") Then
                    DocNmbr += 1000
                    PostgNmbr = 8
                End If

                sSQL += Right(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(170607) & LTrim(RTrim(Str(DocNmbr))), 8) & CO_advTitaniumGP_TitaniumGP.CO_advresourceString(217944)
                PostgNmbr += 1

                For i = 0 To CInt(ColArray.Length - 1)
                    If Align(i) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774) Then
                        FieldValue = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(ord_step)(ColArray(i)).ToString.Trim, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(119362), 4)
                    ElseIf Align(i) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156584) Then
                        FieldValue = If(dt.Rows(ord_step)(ColArray(i)).ToString.Trim = "", CO_advTitaniumGP_TitaniumGP.CO_advresourceString(119362), _
                                        CO_advTitaniumGP_TitaniumGP.CO_advresourceString(217953) & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dt.Rows(ord_step)(ColArray(i)).ToString.Trim, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(104343)) & CO_advTitaniumGP_TitaniumGP.CO_advresourceString(179639))
                    Else
                        FieldValue = If(dt.Rows(ord_step)(ColArray(i)).ToString.Trim = "", CO_advTitaniumGP_TitaniumGP.CO_advresourceString(119362), _
                                        CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dt.Rows(ord_step)(ColArray(i)).ToString.Trim, QtyBase(i), ""))
                    End If

                    If ColArray(i) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84200) Then
                        If DocNumberInClipboard = 0 Then FieldValue = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(IvDocumentNumber.Trim, 17, "")
                    End If

                    If DocNumberInClipboard = 0 Then
                        If ColArray(i) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(428267) And (LocnCodeTRFFROMStr.ToString.Trim <> "") And (FieldValue.ToString.Trim = "" Or FieldValue.ToString.Trim = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(119362)) Then FieldValue = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(LocnCodeTRFFROMStr.ToString.Trim, QtyBase(i), "")
                        If ColArray(i) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(535035) And (LocnCodeTRFTOStr.ToString.Trim <> "") And (FieldValue.ToString.Trim = "" Or FieldValue.ToString.Trim = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(119362)) Then FieldValue = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(LocnCodeTRFTOStr.ToString.Trim, QtyBase(i), "")
                    End If

                    If FieldValue = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(119362) Then
                        sSQL += FieldValue & CO_advTitaniumGP_TitaniumGP.CO_advresourceString(94134)
                    ElseIf Align(i) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156774) Then
                        sSQL += FieldValue & CO_advTitaniumGP_TitaniumGP.CO_advresourceString(94134)
                    ElseIf Align(i) = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(156584) Then
                        sSQL += FieldValue & CO_advTitaniumGP_TitaniumGP.CO_advresourceString(94134)
                    Else
                        sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(16747) & FieldValue & CO_advTitaniumGP_TitaniumGP.CO_advresourceString(107606)
                    End If
                Next

                sSQL = Mid(sSQL, 1, Len(sSQL) - 1) & CO_advTitaniumGP_TitaniumGP.CO_advresourceString(90729)

                BatchNumb = dt.Rows(ord_step)(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(84200)).ToString.ToUpper.Trim
            Next


            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(337547)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(337566)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(434166)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(337827)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(434404)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(535052)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(592016)
            sSQL += CO_advTitaniumGP_TitaniumGP.CO_advresourceString(197528)

            If DocNumberInClipboard = 0 Then CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.SaveButton.RunValidate()
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout

            cmd.CommandText = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(197579)
            cmd.ExecuteNonQuery()
            cmd.CommandText = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(197793)
            Dim x = cmd.ExecuteNonQuery()
            cmd.CommandText = sSQL

            cmd.Parameters.Add(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(479421), System.Data.SqlDbType.DateTime)
            cmd.Parameters(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(479421)).Direction = ParameterDirection.Input
            cmd.Parameters(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(479421)).Value = Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value

            Dim adParam As SqlParameter = cmd.Parameters.Add(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(200045), System.Data.SqlDbType.VarChar, 30)
            cmd.Parameters(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(200045)).Direction = ParameterDirection.Output


            x = cmd.ExecuteNonQuery()
            If DocNumberInClipboard = 0 Then
                CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentNumber.Value = IvDocumentNumber
                CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IvDocumentNumber.RunValidate()
            End If

            Dim Invoice_Txt = cmd.Parameters(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(200045)).Value.ToString

            cmd.CommandText = CO_advTitaniumGP_TitaniumGP.CO_advresourceString(197579)
            cmd.ExecuteNonQuery()

            If Invoice_Txt.Trim <> "" Then

                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_advresourceString(592178) + Invoice_Txt.Trim, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(592209), 0, 4, "", Color.LimeGreen, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(16354))
                System.Windows.Forms.Clipboard.Clear()
            End If
        Catch ex As Exception

            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(335566), 0, 5, "", Color.Red, CO_advTitaniumGP_TitaniumGP.CO_advresourceString(16354))
            Err.Clear()
        End Try
EndSub:

    End Sub
#End Region
End Class

End Namespace
