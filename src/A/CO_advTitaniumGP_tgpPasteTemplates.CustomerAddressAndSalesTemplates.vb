' Builds paste-ready templates for three screens and hands each one to CO_HtmlToClipBoard. Each
' public shared sub clears the clipboard and starts a header from a resource piece joined with the
' executing assembly's version. It then appends a fixed sequence of pieces from the imported
' TGPResources resources and closes with _CO_TR3 before handing the whole string over. The shared
' flag CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended is read at call time and, when True, adds
' extra pieces to the address and salesperson templates. No state is kept between calls, so the
' subs can run in any order.
Imports TGPResources.advTitaniumGPResources

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates
    ''' <summary>
    ''' The output depends only on the order of appends. A piece that appears several times, such as
    ''' _CO_TD6, fills a separate position each time, so removing or moving one shifts every piece
    ''' after it.
    ''' </summary>
    Public Shared Sub CO_GetCustomerAddressTemplate()
        Dim _sTemplate As String
        ' The clipboard is emptied before the string is built, so its earlier contents are gone
        ' even though the new text is passed on only at the end.
        Clipboard.Clear()
        _sTemplate = _CO_ST112 & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString() & _CO_P18
        ' The next two header pieces are each prefixed with a tab character.
        _sTemplate += vbTab & _CO_P19
        _sTemplate += vbTab & _CO_ST8
        _sTemplate += _CO_TR5
        _sTemplate += _CO_TR24
        _sTemplate += _CO_TR25
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TDb4
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TDb5
        _sTemplate += _CO_TDb5
        _sTemplate += _CO_TDb5
        _sTemplate += _CO_TDb5
        _sTemplate += _CO_TDb5
        _sTemplate += _CO_TDf6
        _sTemplate += _CO_TDb3
        _sTemplate += _CO_TR9
        _sTemplate += _CO_TD7
        _sTemplate += _CO_TD7
        _sTemplate += _CO_TD7
        _sTemplate += _CO_TD7
        _sTemplate += _CO_TDf7
        _sTemplate += _CO_TR9
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TDb6
        _sTemplate += _CO_TDb7
        _sTemplate += _CO_TDb2
        _sTemplate += _CO_TDb2
        _sTemplate += _CO_TDb69
        _sTemplate += _CO_TDb112
        _sTemplate += _CO_TDb113
        _sTemplate += _CO_TDb111
        _sTemplate += _CO_TDb115
        _sTemplate += _CO_TDb116
        _sTemplate += _CO_TDb117
        _sTemplate += _CO_TDb118
        _sTemplate += _CO_TDb119
        _sTemplate += _CO_TDb120
        _sTemplate += _CO_TDb121
        _sTemplate += _CO_TDb122
        _sTemplate += _CO_TDb123
        _sTemplate += _CO_TDb124
        _sTemplate += _CO_TDb125
        _sTemplate += _CO_TDb126
        _sTemplate += _CO_TDb127
        _sTemplate += _CO_TDb128
        _sTemplate += _CO_TDb114
        ' The flag is read when the sub runs. When it is True, nineteen more pieces are appended
        ' after _CO_TDb114 and before the closing _CO_TR3.
        If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
            _sTemplate += _CO_TD409
            _sTemplate += _CO_TD410
            _sTemplate += _CO_TD411
            _sTemplate += _CO_TD412
            _sTemplate += _CO_TD413
            _sTemplate += _CO_TD414
            _sTemplate += _CO_TD415
            _sTemplate += _CO_TD416
            _sTemplate += _CO_TD417
            _sTemplate += _CO_TD418
            _sTemplate += _CO_TD343
            _sTemplate += _CO_TD419
            _sTemplate += _CO_TD420
            _sTemplate += _CO_TD421
            _sTemplate += _CO_TD422
            _sTemplate += _CO_TD423
            _sTemplate += _CO_TD424
            _sTemplate += _CO_TD425
            _sTemplate += _CO_TD426
        End If
        ' _CO_TR3 is the last append in all three subs.
        _sTemplate += _CO_TR3
        ' The finished string is passed on only after every append, so CO_HtmlToClipBoard receives
        ' the whole template in one call.
        CO_HtmlToClipBoard(_sTemplate)
        Return
    End Sub
    ''' <summary>
    ''' This follows the same build pattern as the address template, with _CO_ST113 and _CO_ST9 in
    ''' the header and a different piece sequence.
    ''' </summary>
    Public Shared Sub CO_GetSalespersonTemplate()
        Dim _sTemplate As String
        Clipboard.Clear()
        _sTemplate = _CO_ST113 & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString() & _CO_P18
        _sTemplate += vbTab & _CO_P19
        _sTemplate += vbTab & _CO_ST9
        _sTemplate += _CO_TR5
        _sTemplate += _CO_TR24
        _sTemplate += _CO_TR25
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TD6
        _sTemplate += _CO_TDb2
        _sTemplate += _CO_TDb5
        _sTemplate += _CO_TDb5
        _sTemplate += _CO_TDb5
        _sTemplate += _CO_TDf6
        _sTemplate += _CO_TDb3
        _sTemplate += _CO_TR9
        _sTemplate += _CO_TDb5
        _sTemplate += _CO_TD7
        _sTemplate += _CO_TD7
        _sTemplate += _CO_TD7
        _sTemplate += _CO_TD7
        ' The extended flag is tested twice in this sub. Here it inserts five pieces mid-template,
        ' ahead of _CO_TDb69, and the second test adds sixteen near the end. Both tests read the
        ' same shared flag.
        If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
            _sTemplate += _CO_TD431
            _sTemplate += _CO_TD6
            _sTemplate += _CO_TDf122
            _sTemplate += _CO_TDf122
            _sTemplate += _CO_TDf2
        End If
        _sTemplate += _CO_TDb69
        _sTemplate += _CO_TDb129
        _sTemplate += _CO_TDb130
        _sTemplate += _CO_TDb132
        _sTemplate += _CO_TDb133
        _sTemplate += _CO_TDb134
        _sTemplate += _CO_TDb135
        _sTemplate += _CO_TDb136
        _sTemplate += _CO_TDb137
        _sTemplate += _CO_TDb138
        _sTemplate += _CO_TDb139
        _sTemplate += _CO_TDb140
        _sTemplate += _CO_TDb141
        _sTemplate += _CO_TDb142
        _sTemplate += _CO_TDb143
        _sTemplate += _CO_TDb144
        _sTemplate += _CO_TDb145
        _sTemplate += _CO_TDb146
        _sTemplate += _CO_TDb147
        ' When the flag is False, the template goes straight from _CO_TDb147 to the closing
        ' _CO_TR3.
        If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
            _sTemplate += _CO_TD427
            _sTemplate += _CO_TD428
            _sTemplate += _CO_TD429
            _sTemplate += _CO_TD430
            _sTemplate += _CO_TD432
            _sTemplate += _CO_TD433
            _sTemplate += _CO_TD434
            _sTemplate += _CO_TD435
            _sTemplate += _CO_TD436
            _sTemplate += _CO_TD437
            _sTemplate += _CO_TD438
            _sTemplate += _CO_TD439
            _sTemplate += _CO_TD440
            _sTemplate += _CO_TD441
            _sTemplate += _CO_TD442
            _sTemplate += _CO_TD443
        End If
        _sTemplate += _CO_TR3
        CO_HtmlToClipBoard(_sTemplate)
        Return
    End Sub
    ''' <summary>
    ''' This template has no extended branch, so its output is the same whatever CO_TemplateExtended
    ''' holds. Pieces such as _CO_TD433 and _CO_TD435, which the salesperson template adds only when
    ''' extended, are always included here and in a different order.
    ''' </summary>
    Public Shared Sub CO_GetSalesTerritoryTemplate()
        Dim _sTemplate As String
        Clipboard.Clear()
        ' The header also carries CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance,
        ' read when the sub runs. It sits between _CO_ST114 and _CO_ST150, ahead of the version
        ' text.
        _sTemplate = _CO_ST114 & CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance & _CO_ST150 & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString() & _CO_P18
        _sTemplate += vbTab & _CO_P19
        _sTemplate += vbTab & _CO_ST10
        _sTemplate += _CO_TR5
        _sTemplate += _CO_TR24
        _sTemplate += _CO_TR25
        ' _CO_TDb10 appears twice in this sequence, here and again after _CO_TDb17, and each
        ' occurrence is a separate position.
        _sTemplate += _CO_TDb10
        _sTemplate += _CO_TDb21
        _sTemplate += _CO_TDb23
        _sTemplate += _CO_TDb21
        _sTemplate += _CO_TDb21
        _sTemplate += _CO_TDb21
        _sTemplate += _CO_TDb11
        _sTemplate += _CO_TDb11
        _sTemplate += _CO_TDb22
        _sTemplate += _CO_TDb22
        _sTemplate += _CO_TDb22
        _sTemplate += _CO_TDb22
        _sTemplate += _CO_TDb22
        _sTemplate += _CO_TDb22
        _sTemplate += _CO_TDb22
        _sTemplate += _CO_TDb22
        _sTemplate += _CO_TDb15
        _sTemplate += _CO_TDb16
        _sTemplate += _CO_TDb18
        _sTemplate += _CO_TDb17
        _sTemplate += _CO_TDb10
        _sTemplate += _CO_TDb19
        _sTemplate += _CO_TDb20
        _sTemplate += _CO_TDb24
        _sTemplate += _CO_TDb25
        _sTemplate += _CO_TDb26
        _sTemplate += _CO_TDb27
        _sTemplate += _CO_TDb28
        _sTemplate += _CO_TD433
        _sTemplate += _CO_TD435
        _sTemplate += _CO_TD436
        _sTemplate += _CO_TD440
        _sTemplate += _CO_TD438
        _sTemplate += _CO_TD434
        _sTemplate += _CO_TD437
        _sTemplate += _CO_TD439
        _sTemplate += _CO_TDb29
        _sTemplate += _CO_TDb30
        _sTemplate += _CO_TR3
        ' As in the other subs, the string is handed over whole after _CO_TR3.
        CO_HtmlToClipBoard(_sTemplate)
        Return
    End Sub
End Class
End Namespace
