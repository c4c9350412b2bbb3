' Converts tabular clipboard content into a single macro, one group of row-numbered fragments per
' pasted row, and runs it; when the clipboard cannot be read as a table it offers a template
' instead. CO_PAInvTransferPaste checks flags on CO_advTitaniumGP_TitaniumGP, loads the clipboard
' into a DataTable through CO_Clipboard2DataTable, renames recognised headers to a fixed set of
' column names and adds any of those names that are absent. For every data row it runs one query
' over the shared connection CO_sConn, derives an amount, and appends fragments built from
' AT_M00_Varios_Campos values to one string. That string is run by CO_RunMacroFile (or shown, in
' debug mode) only after the last row, and the clipboard is cleared only after a run, so each
' early exit with a message leaves both untouched.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    ''' <summary>
    ''' Neither argument is read. Everything the method works on comes from the clipboard, the
    ''' shared flags and connection on CO_advTitaniumGP_TitaniumGP, and the constants in
    ''' AT_M00_Varios_Campos. It returns nothing, so success or failure shows only through the
    ''' messages it raises, the macro it runs and whether the clipboard ends up cleared.
    ''' </summary>
    Public Shared Sub CO_PAInvTransferPaste(e As Object, g As EventArgs)
        Dim accountSegments As Array
        Dim opcion() As String
        Dim longitud() As Integer
        Dim tipodato() As String
        Dim line As Integer
        Dim popt As String
        Dim secuencia As Integer
        ' importe is a Decimal, so the Double that Val returns in the amount step is converted on
        ' assignment. One variable is reused for every row, and it is written into the macro as
        ' text.
        Dim importe As Decimal
        Dim contador As Integer
        Dim IprCount As Integer
        Dim rowindex As Integer
        Dim col As Integer
        ' One command object serves every row's lookup. It is bound to the shared connection once,
        ' inside the Try, and afterwards only its CommandText changes from row to row.
        Dim sqlcmd As New SqlClient.SqlCommand
        ' Starts empty so the catch handler, which appends it to the error text, still has a value
        ' when the failure happens before the first query is built. After that it always holds the
        ' most recent query.
        Dim SQLSelect As String = ""
        Dim dt As New DataTable
        Dim nombre As String
        Dim macroText As String
        Dim vf As String
        Dim fila As Integer

        ' These three starting values are read from shared constants here. rowindex and col are
        ' set again inside the Try before the row loop uses them.
        IprCount = AT_M00_Varios_Campos.nCampos_145644
        col = AT_M00_Varios_Campos.nCampos_145648
        rowindex = AT_M00_Varios_Campos.nCampos_145652
        ' The paste is refused only when both copy-paste flags equal their constants, converted
        ' with CBool. If either flag differs, execution continues. When both match, the red
        ' message ends the method before the clipboard is read.
        If (CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = CBool(AT_M00_Varios_Campos.nCampos_145656) And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = CBool(AT_M00_Varios_Campos.nCampos_145660)) Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(AT_M00_Varios_Campos.nCampos_200139, AT_M00_Varios_Campos.nCampos_79972, AT_M00_Varios_Campos.nCampos_145664, AT_M00_Varios_Campos.nCampos_145668, AT_M00_Varios_Campos.nCampos_145672, System.Drawing.Color.Red, AT_M00_Varios_Campos.nCampos_16354)
            Exit Sub
        End If

        ' entity is built into the template prompt and title below, and into the title of the
        ' message raised by the header check. All of these texts therefore share the same wording
        ' for this kind of paste.
        Dim entity As String = AT_M00_Varios_Campos.nCampos_1238368

        ' CO_Clipboard2DataTable fills dt by reference and reports through its Boolean result
        ' whether the clipboard could be read as a table. On False the user is offered a template:
        ' CO_advTemplate gets a prompt and a title built around entity, and
        ' CO_GetPAInventoryTransferTemplate is called only when the answer equals nCampos_145688.
        ' Nothing else runs in that case, because the rest of the method sits in the Else branch.
        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dt) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(String.Concat(AT_M00_Varios_Campos.nCampos_364991, entity, AT_M00_Varios_Campos.nCampos_365205), String.Concat(AT_M00_Varios_Campos.nCampos_365208, entity, ""), AT_M00_Varios_Campos.nCampos_145676, AT_M00_Varios_Campos.nCampos_145680, AT_M00_Varios_Campos.nCampos_145684) = AT_M00_Varios_Campos.nCampos_145688 Then CO_advTitaniumGP_tgpPasteTemplates.CO_GetPAInventoryTransferTemplate()
        Else

            ' Both flag checks come after the clipboard read. With CO_DisabledTitaniumGP or
            ' CO_FreeVersion set, the template branch above stays reachable, but an actual paste
            ' stops here with a message and the clipboard is left as it was.
            If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(AT_M00_Varios_Campos.nCampos_80009, AT_M00_Varios_Campos.nCampos_80245, AT_M00_Varios_Campos.nCampos_145692, AT_M00_Varios_Campos.nCampos_145696, "", , AT_M00_Varios_Campos.nCampos_16354)
                Exit Sub
            End If

            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(AT_M00_Varios_Campos.nCampos_80292, AT_M00_Varios_Campos.nCampos_80245, AT_M00_Varios_Campos.nCampos_145700, AT_M00_Varios_Campos.nCampos_145704, "", , AT_M00_Varios_Campos.nCampos_16354)
                Exit Sub
            End If

            ' ReDim takes an upper bound, not a length, so subtracting one from each constant
            ' makes opcion, longitud and tipodato hold exactly that many items, indexed from zero.
            ' Each assignment below writes the slot at the index its constant names.
            ReDim opcion(AT_M00_Varios_Campos.nCampos_145708 - 1), longitud(AT_M00_Varios_Campos.nCampos_145712 - 1), tipodato(AT_M00_Varios_Campos.nCampos_145716 - 1)
            ' opcion is the full list of column names that the row loop may read. Every name the
            ' header-renaming step can assign also appears in this list, and after the header
            ' check any listed name that dt lacks is added. A new field read by name further down
            ' must be listed here too, or DataRow.Item throws for the unknown column and the paste
            ' ends in the catch handler.
            opcion(AT_M00_Varios_Campos.nCampos_145720) = AT_M00_Varios_Campos.nCampos_1238411
            opcion(AT_M00_Varios_Campos.nCampos_145724) = AT_M00_Varios_Campos.nCampos_1238444
            opcion(AT_M00_Varios_Campos.nCampos_145728) = AT_M00_Varios_Campos.nCampos_83707
            opcion(AT_M00_Varios_Campos.nCampos_145732) = AT_M00_Varios_Campos.nCampos_1238481
            opcion(AT_M00_Varios_Campos.nCampos_145736) = AT_M00_Varios_Campos.nCampos_1113232
            opcion(AT_M00_Varios_Campos.nCampos_145740) = AT_M00_Varios_Campos.nCampos_1176166
            opcion(AT_M00_Varios_Campos.nCampos_145744) = AT_M00_Varios_Campos.nCampos_1113330
            opcion(AT_M00_Varios_Campos.nCampos_145748) = AT_M00_Varios_Campos.nCampos_1113339
            opcion(AT_M00_Varios_Campos.nCampos_145752) = AT_M00_Varios_Campos.nCampos_1113364
            opcion(AT_M00_Varios_Campos.nCampos_145756) = AT_M00_Varios_Campos.nCampos_83541
            opcion(AT_M00_Varios_Campos.nCampos_145760) = AT_M00_Varios_Campos.nCampos_1238508
            opcion(AT_M00_Varios_Campos.nCampos_145764) = AT_M00_Varios_Campos.nCampos_84142
            opcion(AT_M00_Varios_Campos.nCampos_145768) = AT_M00_Varios_Campos.nCampos_506702
            opcion(AT_M00_Varios_Campos.nCampos_145772) = AT_M00_Varios_Campos.nCampos_1238545
            opcion(AT_M00_Varios_Campos.nCampos_145776) = AT_M00_Varios_Campos.nCampos_204912
            opcion(AT_M00_Varios_Campos.nCampos_145780) = AT_M00_Varios_Campos.nCampos_1113458
            opcion(AT_M00_Varios_Campos.nCampos_145784) = AT_M00_Varios_Campos.nCampos_1238566
            opcion(AT_M00_Varios_Campos.nCampos_145788) = AT_M00_Varios_Campos.nCampos_1113479
            opcion(AT_M00_Varios_Campos.nCampos_145792) = AT_M00_Varios_Campos.nCampos_1238599
            opcion(AT_M00_Varios_Campos.nCampos_145796) = AT_M00_Varios_Campos.nCampos_1238634
            opcion(AT_M00_Varios_Campos.nCampos_145800) = AT_M00_Varios_Campos.nCampos_1238663
            opcion(AT_M00_Varios_Campos.nCampos_145804) = AT_M00_Varios_Campos.nCampos_1238702
            opcion(AT_M00_Varios_Campos.nCampos_145808) = AT_M00_Varios_Campos.nCampos_1238727
            opcion(AT_M00_Varios_Campos.nCampos_145812) = AT_M00_Varios_Campos.nCampos_1238744
            opcion(AT_M00_Varios_Campos.nCampos_145816) = AT_M00_Varios_Campos.nCampos_1238763
            opcion(AT_M00_Varios_Campos.nCampos_145820) = AT_M00_Varios_Campos.nCampos_1238804
            opcion(AT_M00_Varios_Campos.nCampos_145824) = AT_M00_Varios_Campos.nCampos_1238831
            opcion(AT_M00_Varios_Campos.nCampos_145828) = AT_M00_Varios_Campos.nCampos_1113400
            opcion(AT_M00_Varios_Campos.nCampos_145832) = AT_M00_Varios_Campos.nCampos_1238846
            opcion(AT_M00_Varios_Campos.nCampos_145836) = AT_M00_Varios_Campos.nCampos_1238873
            opcion(AT_M00_Varios_Campos.nCampos_145840) = AT_M00_Varios_Campos.nCampos_1238898
            opcion(AT_M00_Varios_Campos.nCampos_145844) = AT_M00_Varios_Campos.nCampos_1238919
            opcion(AT_M00_Varios_Campos.nCampos_145848) = AT_M00_Varios_Campos.nCampos_1238938
            opcion(AT_M00_Varios_Campos.nCampos_145852) = AT_M00_Varios_Campos.nCampos_1238955
            opcion(AT_M00_Varios_Campos.nCampos_145856) = AT_M00_Varios_Campos.nCampos_1238972
            opcion(AT_M00_Varios_Campos.nCampos_145860) = AT_M00_Varios_Campos.nCampos_1238997
            opcion(AT_M00_Varios_Campos.nCampos_145864) = AT_M00_Varios_Campos.nCampos_1239028
            opcion(AT_M00_Varios_Campos.nCampos_145868) = AT_M00_Varios_Campos.nCampos_1239057
            opcion(AT_M00_Varios_Campos.nCampos_145872) = AT_M00_Varios_Campos.nCampos_1239084
            opcion(AT_M00_Varios_Campos.nCampos_145876) = AT_M00_Varios_Campos.nCampos_1239123
            opcion(AT_M00_Varios_Campos.nCampos_145880) = AT_M00_Varios_Campos.nCampos_1239156
            opcion(AT_M00_Varios_Campos.nCampos_145884) = AT_M00_Varios_Campos.nCampos_1239187
            opcion(AT_M00_Varios_Campos.nCampos_145888) = AT_M00_Varios_Campos.nCampos_1239234
            opcion(AT_M00_Varios_Campos.nCampos_145892) = AT_M00_Varios_Campos.nCampos_1239283
            opcion(AT_M00_Varios_Campos.nCampos_145896) = AT_M00_Varios_Campos.nCampos_1239332
            opcion(AT_M00_Varios_Campos.nCampos_145900) = AT_M00_Varios_Campos.nCampos_1239363
            opcion(AT_M00_Varios_Campos.nCampos_145904) = AT_M00_Varios_Campos.nCampos_1239386
            opcion(AT_M00_Varios_Campos.nCampos_145908) = AT_M00_Varios_Campos.nCampos_1239413
            opcion(AT_M00_Varios_Campos.nCampos_145912) = AT_M00_Varios_Campos.nCampos_1239446
            opcion(AT_M00_Varios_Campos.nCampos_145916) = AT_M00_Varios_Campos.nCampos_1239481
            opcion(AT_M00_Varios_Campos.nCampos_145920) = AT_M00_Varios_Campos.nCampos_1239524
            opcion(AT_M00_Varios_Campos.nCampos_145924) = AT_M00_Varios_Campos.nCampos_1239571
            opcion(AT_M00_Varios_Campos.nCampos_145928) = AT_M00_Varios_Campos.nCampos_1239598
            opcion(AT_M00_Varios_Campos.nCampos_145932) = AT_M00_Varios_Campos.nCampos_1239625
            opcion(AT_M00_Varios_Campos.nCampos_145936) = AT_M00_Varios_Campos.nCampos_1239656
            opcion(AT_M00_Varios_Campos.nCampos_145940) = AT_M00_Varios_Campos.nCampos_1239685
            opcion(AT_M00_Varios_Campos.nCampos_145944) = AT_M00_Varios_Campos.nCampos_1239720
            opcion(AT_M00_Varios_Campos.nCampos_145948) = AT_M00_Varios_Campos.nCampos_1239743
            opcion(AT_M00_Varios_Campos.nCampos_145952) = AT_M00_Varios_Campos.nCampos_1239778
            opcion(AT_M00_Varios_Campos.nCampos_145956) = AT_M00_Varios_Campos.nCampos_1239799
            opcion(AT_M00_Varios_Campos.nCampos_145960) = AT_M00_Varios_Campos.nCampos_1239840
            opcion(AT_M00_Varios_Campos.nCampos_145964) = AT_M00_Varios_Campos.nCampos_1239869
            opcion(AT_M00_Varios_Campos.nCampos_145968) = AT_M00_Varios_Campos.nCampos_428284
            opcion(AT_M00_Varios_Campos.nCampos_145972) = AT_M00_Varios_Campos.nCampos_1239916
            opcion(AT_M00_Varios_Campos.nCampos_145976) = AT_M00_Varios_Campos.nCampos_1239949
            opcion(AT_M00_Varios_Campos.nCampos_145980) = AT_M00_Varios_Campos.nCampos_1176029
            opcion(AT_M00_Varios_Campos.nCampos_145984) = AT_M00_Varios_Campos.nCampos_1176074
            opcion(AT_M00_Varios_Campos.nCampos_145988) = AT_M00_Varios_Campos.nCampos_205212
            opcion(AT_M00_Varios_Campos.nCampos_145992) = AT_M00_Varios_Campos.nCampos_1176091
            opcion(AT_M00_Varios_Campos.nCampos_145996) = AT_M00_Varios_Campos.nCampos_1239972
            opcion(AT_M00_Varios_Campos.nCampos_146000) = AT_M00_Varios_Campos.nCampos_1176012
            opcion(AT_M00_Varios_Campos.nCampos_146004) = AT_M00_Varios_Campos.nCampos_1239991
            opcion(AT_M00_Varios_Campos.nCampos_146008) = AT_M00_Varios_Campos.nCampos_1240012
            opcion(AT_M00_Varios_Campos.nCampos_146012) = AT_M00_Varios_Campos.nCampos_535035
            opcion(AT_M00_Varios_Campos.nCampos_146016) = AT_M00_Varios_Campos.nCampos_1240039
            opcion(AT_M00_Varios_Campos.nCampos_146020) = AT_M00_Varios_Campos.nCampos_1240064
            opcion(AT_M00_Varios_Campos.nCampos_146024) = AT_M00_Varios_Campos.nCampos_1240101
            opcion(AT_M00_Varios_Campos.nCampos_146028) = AT_M00_Varios_Campos.nCampos_1240148
            opcion(AT_M00_Varios_Campos.nCampos_146032) = AT_M00_Varios_Campos.nCampos_1240191
            opcion(AT_M00_Varios_Campos.nCampos_146036) = AT_M00_Varios_Campos.nCampos_1240208
            opcion(AT_M00_Varios_Campos.nCampos_146040) = AT_M00_Varios_Campos.nCampos_593457
            opcion(AT_M00_Varios_Campos.nCampos_146044) = AT_M00_Varios_Campos.nCampos_1240225
            opcion(AT_M00_Varios_Campos.nCampos_146048) = AT_M00_Varios_Campos.nCampos_1240242
            opcion(AT_M00_Varios_Campos.nCampos_146052) = AT_M00_Varios_Campos.nCampos_1240259
            opcion(AT_M00_Varios_Campos.nCampos_146056) = AT_M00_Varios_Campos.nCampos_593440
            opcion(AT_M00_Varios_Campos.nCampos_146060) = AT_M00_Varios_Campos.nCampos_593627
            opcion(AT_M00_Varios_Campos.nCampos_146064) = AT_M00_Varios_Campos.nCampos_593423
            opcion(AT_M00_Varios_Campos.nCampos_146068) = AT_M00_Varios_Campos.nCampos_1240276
            opcion(AT_M00_Varios_Campos.nCampos_146072) = AT_M00_Varios_Campos.nCampos_1240297
            opcion(AT_M00_Varios_Campos.nCampos_146076) = AT_M00_Varios_Campos.nCampos_1240316
            opcion(AT_M00_Varios_Campos.nCampos_146080) = AT_M00_Varios_Campos.nCampos_1240329

            ' tipodato receives one value per slot. This first group draws on only three shared
            ' values, nCampos_156750, nCampos_156774 and nCampos_156584, which repeat across the
            ' slots.
            tipodato(AT_M00_Varios_Campos.nCampos_146084) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146088) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146092) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146096) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146100) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146104) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146108) = AT_M00_Varios_Campos.nCampos_156584
            tipodato(AT_M00_Varios_Campos.nCampos_146112) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146116) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146120) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146124) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146128) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146132) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146136) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146140) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146144) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146148) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146152) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146156) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146160) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146164) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146168) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146172) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146176) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146180) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146184) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146188) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146192) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146196) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146200) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146204) = AT_M00_Varios_Campos.nCampos_156584
            tipodato(AT_M00_Varios_Campos.nCampos_146208) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146212) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146216) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146220) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146224) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146228) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146232) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146236) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146240) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146244) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146248) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146252) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146256) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146260) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146264) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146268) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146272) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146276) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146280) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146284) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146288) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146292) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146296) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146300) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146304) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146308) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146312) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146316) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146320) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146324) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146328) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146332) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146336) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146340) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146344) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146348) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146352) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146356) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146360) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146364) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146368) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146372) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146376) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146380) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146384) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146388) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146392) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146396) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146400) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146404) = AT_M00_Varios_Campos.nCampos_156584
            tipodato(AT_M00_Varios_Campos.nCampos_146408) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146412) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146416) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146420) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146424) = AT_M00_Varios_Campos.nCampos_156584
            tipodato(AT_M00_Varios_Campos.nCampos_146428) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146432) = AT_M00_Varios_Campos.nCampos_156774
            tipodato(AT_M00_Varios_Campos.nCampos_146436) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146440) = AT_M00_Varios_Campos.nCampos_156750
            tipodato(AT_M00_Varios_Campos.nCampos_146444) = AT_M00_Varios_Campos.nCampos_156750

            ' From here on, each slot is paired with its own constant instead of one of the three
            ' repeated values above.
            tipodato(AT_M00_Varios_Campos.nCampos_146448) = AT_M00_Varios_Campos.nCampos_146452
            tipodato(AT_M00_Varios_Campos.nCampos_146456) = AT_M00_Varios_Campos.nCampos_146460
            tipodato(AT_M00_Varios_Campos.nCampos_146464) = AT_M00_Varios_Campos.nCampos_146468
            tipodato(AT_M00_Varios_Campos.nCampos_146472) = AT_M00_Varios_Campos.nCampos_146476
            tipodato(AT_M00_Varios_Campos.nCampos_146480) = AT_M00_Varios_Campos.nCampos_146484
            tipodato(AT_M00_Varios_Campos.nCampos_146488) = AT_M00_Varios_Campos.nCampos_146492
            tipodato(AT_M00_Varios_Campos.nCampos_146496) = AT_M00_Varios_Campos.nCampos_146500
            tipodato(AT_M00_Varios_Campos.nCampos_146504) = AT_M00_Varios_Campos.nCampos_146508
            tipodato(AT_M00_Varios_Campos.nCampos_146512) = AT_M00_Varios_Campos.nCampos_146516
            tipodato(AT_M00_Varios_Campos.nCampos_146520) = AT_M00_Varios_Campos.nCampos_146524
            tipodato(AT_M00_Varios_Campos.nCampos_146528) = AT_M00_Varios_Campos.nCampos_146532
            tipodato(AT_M00_Varios_Campos.nCampos_146536) = AT_M00_Varios_Campos.nCampos_146540
            tipodato(AT_M00_Varios_Campos.nCampos_146544) = AT_M00_Varios_Campos.nCampos_146548
            tipodato(AT_M00_Varios_Campos.nCampos_146552) = AT_M00_Varios_Campos.nCampos_146556
            tipodato(AT_M00_Varios_Campos.nCampos_146560) = AT_M00_Varios_Campos.nCampos_146564
            tipodato(AT_M00_Varios_Campos.nCampos_146568) = AT_M00_Varios_Campos.nCampos_146572
            tipodato(AT_M00_Varios_Campos.nCampos_146576) = AT_M00_Varios_Campos.nCampos_146580
            tipodato(AT_M00_Varios_Campos.nCampos_146584) = AT_M00_Varios_Campos.nCampos_146588
            tipodato(AT_M00_Varios_Campos.nCampos_146592) = AT_M00_Varios_Campos.nCampos_146596
            tipodato(AT_M00_Varios_Campos.nCampos_146600) = AT_M00_Varios_Campos.nCampos_146604
            tipodato(AT_M00_Varios_Campos.nCampos_146608) = AT_M00_Varios_Campos.nCampos_146612
            tipodato(AT_M00_Varios_Campos.nCampos_146616) = AT_M00_Varios_Campos.nCampos_146620
            tipodato(AT_M00_Varios_Campos.nCampos_146624) = AT_M00_Varios_Campos.nCampos_146628
            tipodato(AT_M00_Varios_Campos.nCampos_146632) = AT_M00_Varios_Campos.nCampos_146636
            tipodato(AT_M00_Varios_Campos.nCampos_146640) = AT_M00_Varios_Campos.nCampos_146644
            tipodato(AT_M00_Varios_Campos.nCampos_146648) = AT_M00_Varios_Campos.nCampos_146652
            tipodato(AT_M00_Varios_Campos.nCampos_146656) = AT_M00_Varios_Campos.nCampos_146660
            tipodato(AT_M00_Varios_Campos.nCampos_146664) = AT_M00_Varios_Campos.nCampos_146668
            tipodato(AT_M00_Varios_Campos.nCampos_146672) = AT_M00_Varios_Campos.nCampos_146676
            tipodato(AT_M00_Varios_Campos.nCampos_146680) = AT_M00_Varios_Campos.nCampos_146684
            tipodato(AT_M00_Varios_Campos.nCampos_146688) = AT_M00_Varios_Campos.nCampos_146692
            tipodato(AT_M00_Varios_Campos.nCampos_146696) = AT_M00_Varios_Campos.nCampos_146700
            tipodato(AT_M00_Varios_Campos.nCampos_146704) = AT_M00_Varios_Campos.nCampos_146708
            tipodato(AT_M00_Varios_Campos.nCampos_146712) = AT_M00_Varios_Campos.nCampos_146716
            tipodato(AT_M00_Varios_Campos.nCampos_146720) = AT_M00_Varios_Campos.nCampos_146724
            tipodato(AT_M00_Varios_Campos.nCampos_146728) = AT_M00_Varios_Campos.nCampos_146732
            tipodato(AT_M00_Varios_Campos.nCampos_146736) = AT_M00_Varios_Campos.nCampos_146740
            tipodato(AT_M00_Varios_Campos.nCampos_146744) = AT_M00_Varios_Campos.nCampos_146748
            tipodato(AT_M00_Varios_Campos.nCampos_146752) = AT_M00_Varios_Campos.nCampos_146756
            tipodato(AT_M00_Varios_Campos.nCampos_146760) = AT_M00_Varios_Campos.nCampos_146764
            tipodato(AT_M00_Varios_Campos.nCampos_146768) = AT_M00_Varios_Campos.nCampos_146772
            tipodato(AT_M00_Varios_Campos.nCampos_146776) = AT_M00_Varios_Campos.nCampos_146780
            tipodato(AT_M00_Varios_Campos.nCampos_146784) = AT_M00_Varios_Campos.nCampos_146788
            tipodato(AT_M00_Varios_Campos.nCampos_146792) = AT_M00_Varios_Campos.nCampos_146796
            tipodato(AT_M00_Varios_Campos.nCampos_146800) = AT_M00_Varios_Campos.nCampos_146804
            tipodato(AT_M00_Varios_Campos.nCampos_146808) = AT_M00_Varios_Campos.nCampos_146812
            tipodato(AT_M00_Varios_Campos.nCampos_146816) = AT_M00_Varios_Campos.nCampos_146820
            tipodato(AT_M00_Varios_Campos.nCampos_146824) = AT_M00_Varios_Campos.nCampos_146828
            tipodato(AT_M00_Varios_Campos.nCampos_146832) = AT_M00_Varios_Campos.nCampos_146836
            tipodato(AT_M00_Varios_Campos.nCampos_146840) = AT_M00_Varios_Campos.nCampos_146844
            tipodato(AT_M00_Varios_Campos.nCampos_146848) = AT_M00_Varios_Campos.nCampos_146852
            tipodato(AT_M00_Varios_Campos.nCampos_146856) = AT_M00_Varios_Campos.nCampos_146860
            tipodato(AT_M00_Varios_Campos.nCampos_146864) = AT_M00_Varios_Campos.nCampos_146868
            tipodato(AT_M00_Varios_Campos.nCampos_146872) = AT_M00_Varios_Campos.nCampos_146876
            tipodato(AT_M00_Varios_Campos.nCampos_146880) = AT_M00_Varios_Campos.nCampos_146884
            tipodato(AT_M00_Varios_Campos.nCampos_146888) = AT_M00_Varios_Campos.nCampos_146892
            tipodato(AT_M00_Varios_Campos.nCampos_146896) = AT_M00_Varios_Campos.nCampos_146900
            tipodato(AT_M00_Varios_Campos.nCampos_146904) = AT_M00_Varios_Campos.nCampos_146908
            tipodato(AT_M00_Varios_Campos.nCampos_146912) = AT_M00_Varios_Campos.nCampos_146916
            tipodato(AT_M00_Varios_Campos.nCampos_146920) = AT_M00_Varios_Campos.nCampos_146924
            tipodato(AT_M00_Varios_Campos.nCampos_146928) = AT_M00_Varios_Campos.nCampos_146932
            tipodato(AT_M00_Varios_Campos.nCampos_146936) = AT_M00_Varios_Campos.nCampos_146940
            tipodato(AT_M00_Varios_Campos.nCampos_146944) = AT_M00_Varios_Campos.nCampos_146948
            tipodato(AT_M00_Varios_Campos.nCampos_146952) = AT_M00_Varios_Campos.nCampos_146956
            tipodato(AT_M00_Varios_Campos.nCampos_146960) = AT_M00_Varios_Campos.nCampos_146964
            tipodato(AT_M00_Varios_Campos.nCampos_146968) = AT_M00_Varios_Campos.nCampos_146972
            tipodato(AT_M00_Varios_Campos.nCampos_146976) = AT_M00_Varios_Campos.nCampos_146980
            tipodato(AT_M00_Varios_Campos.nCampos_146984) = AT_M00_Varios_Campos.nCampos_146988
            tipodato(AT_M00_Varios_Campos.nCampos_146992) = AT_M00_Varios_Campos.nCampos_146996
            tipodato(AT_M00_Varios_Campos.nCampos_147000) = AT_M00_Varios_Campos.nCampos_147004
            tipodato(AT_M00_Varios_Campos.nCampos_147008) = AT_M00_Varios_Campos.nCampos_147012
            tipodato(AT_M00_Varios_Campos.nCampos_147016) = AT_M00_Varios_Campos.nCampos_147020
            tipodato(AT_M00_Varios_Campos.nCampos_147024) = AT_M00_Varios_Campos.nCampos_147028
            tipodato(AT_M00_Varios_Campos.nCampos_147032) = AT_M00_Varios_Campos.nCampos_147036
            tipodato(AT_M00_Varios_Campos.nCampos_147040) = AT_M00_Varios_Campos.nCampos_147044
            tipodato(AT_M00_Varios_Campos.nCampos_147048) = AT_M00_Varios_Campos.nCampos_147052
            tipodato(AT_M00_Varios_Campos.nCampos_147056) = AT_M00_Varios_Campos.nCampos_147060
            tipodato(AT_M00_Varios_Campos.nCampos_147064) = AT_M00_Varios_Campos.nCampos_147068
            tipodato(AT_M00_Varios_Campos.nCampos_147072) = AT_M00_Varios_Campos.nCampos_147076
            tipodato(AT_M00_Varios_Campos.nCampos_147080) = AT_M00_Varios_Campos.nCampos_147084
            tipodato(AT_M00_Varios_Campos.nCampos_147088) = AT_M00_Varios_Campos.nCampos_147092
            tipodato(AT_M00_Varios_Campos.nCampos_147096) = AT_M00_Varios_Campos.nCampos_147100
            tipodato(AT_M00_Varios_Campos.nCampos_147104) = AT_M00_Varios_Campos.nCampos_147108
            tipodato(AT_M00_Varios_Campos.nCampos_147112) = AT_M00_Varios_Campos.nCampos_147116
            tipodato(AT_M00_Varios_Campos.nCampos_147120) = AT_M00_Varios_Campos.nCampos_147124
            tipodato(AT_M00_Varios_Campos.nCampos_147128) = AT_M00_Varios_Campos.nCampos_147132
            tipodato(AT_M00_Varios_Campos.nCampos_147136) = AT_M00_Varios_Campos.nCampos_147140
            tipodato(AT_M00_Varios_Campos.nCampos_147144) = AT_M00_Varios_Campos.nCampos_147148
            tipodato(AT_M00_Varios_Campos.nCampos_147152) = AT_M00_Varios_Campos.nCampos_147156
            tipodato(AT_M00_Varios_Campos.nCampos_147160) = AT_M00_Varios_Campos.nCampos_147164
            tipodato(AT_M00_Varios_Campos.nCampos_147168) = AT_M00_Varios_Campos.nCampos_147172

            ' Everything from header mapping to running the macro sits inside one Try. A failed
            ' query, a cell that cannot be converted or a column lookup error therefore ends in
            ' the single red message at the bottom, and does not propagate to the caller.
            Try
                ' Walks every column and reads its header text from the row at index
                ' nCampos_147184 of dt. A column whose text matches no alias list keeps the name
                ' CO_Clipboard2DataTable gave it, and the named lookups below ignore it.
                For contador = AT_M00_Varios_Campos.nCampos_147176 To dt.Columns.Count - AT_M00_Varios_Campos.nCampos_147180
                    ' CO_FixColumnName normalises the raw header text before matching. The alias
                    ' lists are compared against its output, not against the text exactly as
                    ' pasted.
                    nombre = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(AT_M00_Varios_Campos.nCampos_147184).Item(contador).ToString)
                    ' The ElseIf chain is order-sensitive: the first list that contains the text,
                    ' with the text longer than that list's threshold, decides the new name. A
                    ' header that fits two lists gets the earlier one, and the length test stops
                    ' very short text from matching. Renaming a column to a name another column
                    ' already has makes DataColumnCollection throw DuplicateNameException, which
                    ' lands in the catch handler, so two headers mapping to the same field abort
                    ' the paste.
                    If AT_M00_Varios_Campos.nCampos_1240346.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147188 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_1113339
                    ElseIf AT_M00_Varios_Campos.nCampos_1240403.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147192 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_1113364
                    ElseIf AT_M00_Varios_Campos.nCampos_1240460.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147196 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_83541
                    ElseIf AT_M00_Varios_Campos.nCampos_1240505.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147200 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_84142
                    ElseIf AT_M00_Varios_Campos.nCampos_1240540.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147204 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_506702
                    ElseIf AT_M00_Varios_Campos.nCampos_1240561.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147208 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_204912
                    ElseIf AT_M00_Varios_Campos.nCampos_1114783.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147212 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_1113458
                    ElseIf AT_M00_Varios_Campos.nCampos_1240574.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147216 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_1113400
                    ElseIf AT_M00_Varios_Campos.nCampos_1240635.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147220 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_1238727
                    ElseIf AT_M00_Varios_Campos.nCampos_1240680.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147224 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_1240316
                    ElseIf AT_M00_Varios_Campos.nCampos_1240709.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147228 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_1240329
                    ElseIf AT_M00_Varios_Campos.nCampos_1240742.Contains(nombre) And nombre.Length > AT_M00_Varios_Campos.nCampos_147232 Then
                        dt.Columns(contador).ColumnName = AT_M00_Varios_Campos.nCampos_1240297
                    End If
                Next

                ' Five fields are checked: nCampos_1113339, nCampos_1113364, nCampos_83541,
                ' nCampos_84142 and nCampos_506702. If IndexOf returns its comparison constant for
                ' any of them, the message is built from nCampos_973837, one optional piece for
                ' each of the first four fields whose own test holds, and nCampos_974010, with a
                ' title built from entity. Exit Sub follows before any query or macro text, and
                ' the clipboard stays as it was, so the same data can be corrected and pasted
                ' again.
                If dt.Columns.IndexOf(AT_M00_Varios_Campos.nCampos_1113339) = AT_M00_Varios_Campos.nCampos_147240 Or dt.Columns.IndexOf(AT_M00_Varios_Campos.nCampos_1113364) = AT_M00_Varios_Campos.nCampos_147244 Or dt.Columns.IndexOf(AT_M00_Varios_Campos.nCampos_83541) = AT_M00_Varios_Campos.nCampos_147248 Or dt.Columns.IndexOf(AT_M00_Varios_Campos.nCampos_84142) = AT_M00_Varios_Campos.nCampos_147252 Or dt.Columns.IndexOf(AT_M00_Varios_Campos.nCampos_506702) = AT_M00_Varios_Campos.nCampos_147256 Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(AT_M00_Varios_Campos.nCampos_973837 + IIf(dt.Columns.IndexOf(AT_M00_Varios_Campos.nCampos_1113339) = AT_M00_Varios_Campos.nCampos_147260, AT_M00_Varios_Campos.nCampos_1240801, "") + IIf(dt.Columns.IndexOf(AT_M00_Varios_Campos.nCampos_1113364) = AT_M00_Varios_Campos.nCampos_147264, AT_M00_Varios_Campos.nCampos_1240834, "") + IIf(dt.Columns.IndexOf(AT_M00_Varios_Campos.nCampos_83541) = AT_M00_Varios_Campos.nCampos_147268, AT_M00_Varios_Campos.nCampos_1240865, "") + IIf(dt.Columns.IndexOf(AT_M00_Varios_Campos.nCampos_84142) = AT_M00_Varios_Campos.nCampos_147272, AT_M00_Varios_Campos.nCampos_1240892, "") + AT_M00_Varios_Campos.nCampos_974010, String.Concat(AT_M00_Varios_Campos.nCampos_365208, entity), AT_M00_Varios_Campos.nCampos_147276, AT_M00_Varios_Campos.nCampos_147280, "", , AT_M00_Varios_Campos.nCampos_16354) : Exit Sub
                Else
                    ' Reached only when all five checks pass. Each name in opcion that dt does not
                    ' already have is added as a new, empty column. Its cells are DBNull, whose
                    ' ToString is an empty string, so the blank-cell tests in the row loop treat
                    ' that field as not supplied instead of failing on a missing column.
                    For contador = AT_M00_Varios_Campos.nCampos_147284 To opcion.Length - AT_M00_Varios_Campos.nCampos_147288
                        If dt.Columns.IndexOf(opcion(contador)) = AT_M00_Varios_Campos.nCampos_147292 Then
                            dt.Columns.Add(opcion(contador))
                        End If
                    Next
                End If

                ' rowindex is the row number written into every fragment for the current data row.
                ' It starts at nCampos_147300 and is advanced once per data row at the end of the
                ' loop. col is reset here and set again after the macro has run.
                rowindex = AT_M00_Varios_Campos.nCampos_147300
                col = AT_M00_Varios_Campos.nCampos_147304

                macroText = ""

                ' macroText collects the whole macro in memory. Nothing reaches the window until
                ' CO_RunMacroFile runs after the last row.
                macroText = macroText & AT_M00_Varios_Campos.nCampos_1240913
                macroText = macroText & AT_M00_Varios_Campos.nCampos_1240944
                ' The shared connection is opened once, with nCampos_147308 as the argument.
                ' sqlcmd is bound to it and reused for every row.
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(AT_M00_Varios_Campos.nCampos_147308)
                sqlcmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                sqlcmd.CommandType = CommandType.Text

                ' Two extra pieces are appended only when the window's ScrollExpandSwitch holds
                ' nCampos_147316; otherwise the row fragments follow straight after the two
                ' opening pieces. The switch is read from the live window at paste time, and the
                ' test must stay before the row loop so that these pieces come ahead of every row
                ' fragment.
                If CO_advTitaniumGP_TitaniumGP.CO_tnPAInventoryTransferWindow.ScrollExpandSwitch.Value = AT_M00_Varios_Campos.nCampos_147316 Then
                    macroText = macroText & AT_M00_Varios_Campos.nCampos_1241190
                    macroText = macroText & AT_M00_Varios_Campos.nCampos_1241291
                End If

                ' Makes one pass per DataTable row, from nCampos_147320 to Count minus
                ' nCampos_147324. Each pass looks up the nCampos_83541 cell in the database,
                ' computes importe, appends that row's fragments under the current rowindex, and
                ' then moves rowindex on. An unknown nCampos_1113400 value or any exception
                ' cancels the whole paste, including the fragments already built for earlier rows.
                For fila = AT_M00_Varios_Campos.nCampos_147320 To dt.Rows.Count - AT_M00_Varios_Campos.nCampos_147324

                    ' The trimmed cell text is spliced between nCampos_1241396 and nCampos_16747
                    ' with every single quote doubled, which keeps a quote in the cell from
                    ' closing the SQL string literal early. For example, AB'C becomes AB''C inside
                    ' the query.
                    SQLSelect = AT_M00_Varios_Campos.nCampos_1241396 & dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_83541).ToString.Trim.Replace("'", "''") & AT_M00_Varios_Campos.nCampos_16747

                    sqlcmd.CommandText = SQLSelect
                    Dim rd As SqlClient.SqlDataReader
                    ' ExecuteReader runs on the shared connection and only the first result row is
                    ' used. The reader must be closed before the next row's query, because a
                    ' connection accepts a new reader only after the previous one is closed,
                    ' unless multiple active result sets are enabled.
                    rd = sqlcmd.ExecuteReader

                    ' When a record is found, popt takes its nCampos_83541 value, line takes the
                    ' nCampos_327460 column less nCampos_147328, and secuencia takes the
                    ' nCampos_327477 column. These Item values are Objects converted implicitly,
                    ' so a DBNull in the nCampos_327477 column cannot become an Integer and raises
                    ' an exception here.
                    If rd.Read Then
                        popt = rd.Item(AT_M00_Varios_Campos.nCampos_83541)
                        line = rd.Item(AT_M00_Varios_Campos.nCampos_327460) - AT_M00_Varios_Campos.nCampos_147328
                        secuencia = rd.Item(AT_M00_Varios_Campos.nCampos_327477)
                    Else
                        ' When no record matches, popt is left empty and line and secuencia get
                        ' fixed defaults, and the row is still written. The block choice further
                        ' down then depends on whether the default secuencia equals nCampos_147632
                        ' or nCampos_147648.
                        popt = ""
                        line = AT_M00_Varios_Campos.nCampos_147332
                        secuencia = AT_M00_Varios_Campos.nCampos_147336
                    End If
                    rd.Close()

                    ' importe is the row's nCampos_506702 cell multiplied by nCampos_147340 raised
                    ' to the power line, passed through Val and stored as a Decimal. With line
                    ' equal to 0 the power is 1 whatever the base, so a cell of 3 gives an importe
                    ' of 3. Each step up in line multiplies the result by the base once more. The
                    ' multiplication converts the cell text to a number before Val runs, so text
                    ' that is not numeric raises an exception.
                    importe = Val(dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_506702) * (AT_M00_Varios_Campos.nCampos_147340 ^ line))

                    ' Fragments come in two shapes. One is nCampos_330205, rowindex and a
                    ' field-specific suffix. The other is nCampos_330323, rowindex, a
                    ' field-specific piece, a value and the closing nCampos_330443. Each row opens
                    ' with the first shape using nCampos_1241540, the same fragment that is
                    ' appended after rowindex is advanced at the end of the pass.
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1241540)

                    ' The nCampos_1113339 value is written when its cell has text, and also
                    ' whenever rowindex as text equals nCampos_147360. On that row index the
                    ' fragment is written even for an empty cell, carrying an empty value; on any
                    ' other row a blank cell writes no value fragment for this field.
                    If dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1113339).ToString.Trim <> "" Or rowindex.ToString.Trim = AT_M00_Varios_Campos.nCampos_147360 Then macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330323, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1241667, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1113339).ToString.Trim, AT_M00_Varios_Campos.nCampos_330443)
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1241797)

                    ' A blank nCampos_1113364 cell writes no value fragment, but the suffix
                    ' fragment after it is always written. Every row therefore produces the same
                    ' sequence of suffix fragments, whichever values were supplied.
                    If dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1113364).ToString.Trim <> "" Then macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330323, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1241929, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1113364).ToString.Trim, AT_M00_Varios_Campos.nCampos_330443)
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242063)
                    ' The nCampos_83541 cell is written on every row, even when blank. The same
                    ' trimmed text is the key of the database lookup at the top of the pass.
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330323, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242178, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_83541).ToString.Trim, AT_M00_Varios_Campos.nCampos_330443)
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242295)
                    ' As the other values, this one is written only when its own cell has text.
                    If dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_204912).ToString.Trim <> "" Then macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330323, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242400, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_204912).ToString.Trim, AT_M00_Varios_Campos.nCampos_330443)
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242507)
                    ' The computed importe is written on every row. Decimal.ToString formats it
                    ' with the current culture's decimal separator, and the raw cell text is not
                    ' used here.
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330323, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242602, importe.ToString.Trim, AT_M00_Varios_Campos.nCampos_330443)
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242699)
                    ' A blank nCampos_1113458 cell writes nothing, and the nCampos_1242935
                    ' fragment that follows is written either way.
                    If dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1113458).ToString.Trim <> "" Then macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330323, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242816, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1113458).ToString.Trim, AT_M00_Varios_Campos.nCampos_330443)
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242935)

                    ' vf is the nCampos_1113400 cell upper-cased and trimmed, so the matching
                    ' below ignores case and surrounding spaces. A blank cell and nCampos_1119285
                    ' both select the fragment that ends in nCampos_1242935, while nCampos_1243110
                    ' and nCampos_1243259 select their own endings. All three fragments start with
                    ' nCampos_1243077 instead of nCampos_330205.
                    vf = dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1113400).ToString.ToUpper.Trim
                    Select Case vf
                        Case "", AT_M00_Varios_Campos.nCampos_1119285
                            macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_1243077, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242935)
                        Case AT_M00_Varios_Campos.nCampos_1243110
                            macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_1243077, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1243117)
                        Case AT_M00_Varios_Campos.nCampos_1243259
                            macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_1243077, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1243266)
                        ' Any other text stops the whole paste with a message quoting the
                        ' offending value. Because this is Exit Sub, nothing from this row or any
                        ' earlier row is run and the clipboard is kept. After that cell is
                        ' corrected, pasting again processes every row from the start.
                        Case Else
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage(String.Concat(AT_M00_Varios_Campos.nCampos_1243408, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1113400).ToString.ToUpper.Trim), AT_M00_Varios_Campos.nCampos_1243451, AT_M00_Varios_Campos.nCampos_147612, AT_M00_Varios_Campos.nCampos_147616, "", , AT_M00_Varios_Campos.nCampos_16354) : Exit Sub
                    End Select

                    ' Runs only when the nCampos_1240297 cell has text and secuencia equals
                    ' nCampos_147632. It first writes the nCampos_1242699 fragment again for the
                    ' current row, then appends a fixed series of pieces carrying two inserted
                    ' values: the nCampos_1240297 text after nCampos_364334, and importe after
                    ' nCampos_362137. A secuencia that matches neither this constant nor the one
                    ' in the next block writes no such series, even when the cell has text.
                    If dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240297).ToString.Trim <> "" And secuencia = AT_M00_Varios_Campos.nCampos_147632 Then
                        macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242699)
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1243512
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1243595
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1243682
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_363936
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_364011
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1243922
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_364228
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1243682
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_364273
                        macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_364334, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240297).ToString.Trim, AT_M00_Varios_Campos.nCampos_330443)
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_362072
                        macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_362137, importe.ToString.Trim, AT_M00_Varios_Campos.nCampos_330443)
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_362204
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_362271
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1244072
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1244404
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1244646
                    End If

                    ' The alternative series, used when secuencia equals nCampos_147648. It shares
                    ' most pieces with the block above, but it uses nCampos_1244892 where that
                    ' block uses nCampos_1243682, inserts the nCampos_1240297 text after
                    ' nCampos_505102, and inserts no importe. Both blocks can run in one pass only
                    ' if the two secuencia constants are equal.
                    If dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240297).ToString.Trim <> "" And secuencia = AT_M00_Varios_Campos.nCampos_147648 Then
                        macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1242699)
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1243512
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1243595
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1244892
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_363936
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_364011
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1243922
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_364228
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1244892
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1245138
                        macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_505102, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240297).ToString.Trim, AT_M00_Varios_Campos.nCampos_330443)
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1245205
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_362204
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_362271
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1245296
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1244404
                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1244646
                    End If

                    ' This part runs when the shared value nCampos_147652 holds. It handles the
                    ' nCampos_1240316 and nCampos_1240329 cells, and the closing piece
                    ' nCampos_1246123 is appended whenever it runs, even if neither cell produced
                    ' any segment fragments.
                    If AT_M00_Varios_Campos.nCampos_147652 Then
                        ' A cell is split only when it contains nCampos_9728. A cell without it
                        ' writes no segment fragments at all and raises no message.
                        If dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240316).ToString.Trim.Contains(AT_M00_Varios_Campos.nCampos_9728) Then
                            Dim s As String = dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240316).ToString.Trim
                            ' Split uses the single character ChrW(nCampos_147664) and keeps empty
                            ' entries between adjacent separators, so those entries count toward
                            ' the length check below.
                            accountSegments = s.Split(ChrW(AT_M00_Varios_Campos.nCampos_147664))
                            ' The segment count must equal CO_aNumSegments plus nCampos_147668. On
                            ' a mismatch a red message names the cell, but the method does not
                            ' exit: this cell contributes no fragments, and the row's other
                            ' fragments and all later rows are still written.
                            If accountSegments.Length <> CO_advTitaniumGP_TitaniumGP.CO_aNumSegments + AT_M00_Varios_Campos.nCampos_147668 Then
                                CO_advTitaniumGP_TitaniumGP.CO_advMessage(String.Concat(AT_M00_Varios_Campos.nCampos_1245634, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240316).ToString.Trim), AT_M00_Varios_Campos.nCampos_1245713, AT_M00_Varios_Campos.nCampos_147676, AT_M00_Varios_Campos.nCampos_147680, "", System.Drawing.Color.Red, AT_M00_Varios_Campos.nCampos_16354)
                            Else
                                macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1245768)
                                ' The counter runs from nCampos_147684 to the segment count and is
                                ' written into each fragment as the position number. The array
                                ' index is the counter less nCampos_147724; because arrays start
                                ' at zero, these two constants must keep that index between 0 and
                                ' Length minus 1. Before this loop, nCampos_1245768 adds one
                                ' fragment that the second cell's loop does not have.
                                For contador = AT_M00_Varios_Campos.nCampos_147684 To accountSegments.Length

                                    macroText = macroText & AT_M00_Varios_Campos.nCampos_330205 & rowindex.ToString.Trim & AT_M00_Varios_Campos.nCampos_1245887 & contador.ToString.Trim & AT_M00_Varios_Campos.nCampos_1246059
                                    ' Each segment produces a pair of fragments: an nCampos_330205
                                    ' fragment with nCampos_1245887, the position and
                                    ' nCampos_1246059, then a value fragment with nCampos_1246074
                                    ' and the segment text exactly as split. The individual
                                    ' segments are not trimmed.
                                    macroText = String.Concat(String.Concat(String.Concat(String.Concat(String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330323), rowindex.ToString.Trim), AT_M00_Varios_Campos.nCampos_1245887), contador.ToString.Trim), AT_M00_Varios_Campos.nCampos_1246074) & accountSegments(contador - AT_M00_Varios_Campos.nCampos_147724) & AT_M00_Varios_Campos.nCampos_330443
                                Next
                            End If

                        End If
                        ' The second cell goes through the same steps with its own split
                        ' character, count offset, loop start and index offset, and uses
                        ' nCampos_1246091 and nCampos_1246106 in place of the first cell's
                        ' suffixes. accountSegments is reused, so the first cell's array is
                        ' overwritten here.
                        If dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240329).ToString.Trim.Contains(AT_M00_Varios_Campos.nCampos_9728) Then
                            Dim s As String = dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240329).ToString.Trim
                            accountSegments = s.Split(ChrW(AT_M00_Varios_Campos.nCampos_147740))
                            If accountSegments.Length <> CO_advTitaniumGP_TitaniumGP.CO_aNumSegments + AT_M00_Varios_Campos.nCampos_147744 Then
                                CO_advTitaniumGP_TitaniumGP.CO_advMessage(String.Concat(AT_M00_Varios_Campos.nCampos_1245634, dt.Rows(fila).Item(AT_M00_Varios_Campos.nCampos_1240329).ToString.Trim), AT_M00_Varios_Campos.nCampos_1245713, AT_M00_Varios_Campos.nCampos_147752, AT_M00_Varios_Campos.nCampos_147756, "", System.Drawing.Color.Red, AT_M00_Varios_Campos.nCampos_16354)
                            Else
                                For contador = AT_M00_Varios_Campos.nCampos_147760 To accountSegments.Length

                                    macroText = macroText & AT_M00_Varios_Campos.nCampos_330205 & rowindex.ToString.Trim & AT_M00_Varios_Campos.nCampos_1245887 & contador.ToString.Trim & AT_M00_Varios_Campos.nCampos_1246091
                                    macroText = String.Concat(String.Concat(String.Concat(String.Concat(String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330323), rowindex.ToString.Trim), AT_M00_Varios_Campos.nCampos_1245887), contador.ToString.Trim), AT_M00_Varios_Campos.nCampos_1246106) & accountSegments(contador - AT_M00_Varios_Campos.nCampos_147800) & AT_M00_Varios_Campos.nCampos_330443
                                Next
                            End If

                        End If

                        macroText = macroText & AT_M00_Varios_Campos.nCampos_1246123
                    End If

                    ' rowindex advances by nCampos_147808 after each data row, and the
                    ' nCampos_1241540 fragment is written at once for the new number. The macro
                    ' therefore ends with that fragment for the row after the last data row, and
                    ' the next pass's opening fragment repeats it for the same number.
                    rowindex = rowindex + AT_M00_Varios_Campos.nCampos_147808
                    macroText = String.Concat(macroText, AT_M00_Varios_Campos.nCampos_330205, rowindex.ToString.Trim, AT_M00_Varios_Campos.nCampos_1241540)

                Next
                ' With CO_DebugEnabled set, the whole macro text is shown in a message instead of
                ' being run. The clipboard is left intact, so the same data can be pasted again
                ' once debugging is off.
                If CO_advTitaniumGP_TitaniumGP.CO_DebugEnabled = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(macroText, AT_M00_Varios_Campos.nCampos_1246234, AT_M00_Varios_Campos.nCampos_147816, AT_M00_Varios_Campos.nCampos_147820, "", , AT_M00_Varios_Campos.nCampos_16354)
                Else
                    ' The accumulated text runs only here. The clipboard is cleared right after,
                    ' so a later paste with nothing newly copied gives CO_Clipboard2DataTable an
                    ' empty clipboard instead of repeating these rows.
                    CO_advTitaniumGP_tgpFunctions.CO_RunMacroFile(macroText)
                    System.Windows.Forms.Clipboard.Clear()
                End If
                ' col is set only after the macro has run or been shown. The early exits inside
                ' the Try leave it at the value it had before the loop.
                col = AT_M00_Varios_Campos.nCampos_147824
            Catch ex As Exception
                ' Every exception raised inside the Try ends here, including duplicate column
                ' names, unknown column lookups, failed queries, cells that cannot be converted
                ' and a failure while running the macro. The message joins ex.Message,
                ' nCampos_104571 and SQLSelect, so it shows the most recent query built; for a
                ' failure after a lookup, that query belongs to the row being processed, and
                ' before the first lookup it is still empty. Nothing is rethrown.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message & AT_M00_Varios_Campos.nCampos_104571 & SQLSelect, AT_M00_Varios_Campos.nCampos_1243451, AT_M00_Varios_Campos.nCampos_147828, AT_M00_Varios_Campos.nCampos_147832, "", System.Drawing.Color.Red, AT_M00_Varios_Campos.nCampos_16354)
            End Try
        End If
    End Sub

End Class
End Namespace
