' Maps a form name to one of the frmElastic instances exposed as shared members of
' DictionaryAddIn, so callers can obtain a form from text alone. ResolveForm first strips a fixed
' substring, looked up in StringTable, out of the name. It then compares the rest against a long
' list of DictionaryAddIn key members in one Select Case. A few entries also accept extra names
' read from StringTable, so several spellings can reach the same form. When nothing matches, or
' any step throws, the caller receives a newly created frmElastic instead of Nothing.
Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' The result is built in three steps: a default instance, an overwrite by the matching Case if
    ''' there is one, and the return. A miss yields a blank new form rather than Nothing, so callers
    ''' cannot test for Nothing to detect an unknown name.
    ''' </summary>
    Public Shared Function ResolveForm(ByVal formName As String) As daltaDex.frmElastic
        ' Created before the Try so that a value exists even if an exception is thrown. Every call
        ' constructs one, even when a match later replaces it, so a hit still builds a form that
        ' is then dropped.
        Dim result As New daltaDex.frmElastic
        Try
            ' Every occurrence of the looked-up text is removed, not only a trailing one. If that
            ' text is S, then MessageKey01's value with S appended, or with S inserted in the
            ' middle, resolves to ElasticForm01. The parameter is ByVal, so the caller's string is
            ' unchanged.
            formName = Replace(formName, StringTable.ReadString(110276), "")
            ' Cases are tried from top to bottom and the first equal one wins, so if two key
            ' members hold the same text, only the earlier branch can be reached. Comparison
            ' follows the project's Option Compare setting, which is case sensitive under the
            ' default Binary mode.
            Select Case formName
                ' Each branch only assigns a reference. The form is not shown or reset here, so
                ' whatever state the DictionaryAddIn member holds is handed back as it is.
                Case DictionaryAddIn.MessageKey01
                    result = DictionaryAddIn.ElasticForm01
                Case DictionaryAddIn.MessageKey11
                    result = DictionaryAddIn.ElasticForm02
                Case DictionaryAddIn.Choice42
                    result = DictionaryAddIn.ElasticForm03
                Case DictionaryAddIn.Choice44
                    result = DictionaryAddIn.ElasticForm04
                Case DictionaryAddIn.MessageKey48
                    result = DictionaryAddIn.ElasticForm05
                Case DictionaryAddIn.ScreenTitleIndexC
                    result = DictionaryAddIn.ElasticForm06
                Case DictionaryAddIn.Choice03
                    result = DictionaryAddIn.ElasticForm07
                Case DictionaryAddIn.Choice04
                    result = DictionaryAddIn.ElasticForm08
                Case DictionaryAddIn.Choice05
                    result = DictionaryAddIn.ElasticForm09
                ' Three names lead to FirstGridForm: the key member and two extra strings from
                ' StringTable. Those strings are read while the Case list is evaluated, so a
                ' failing read there ends matching and falls through to the Catch.
                Case DictionaryAddIn.MessageKey05, StringTable.ReadString(818797), StringTable.ReadString(818834)
                    result = DictionaryAddIn.FirstGridForm
                Case DictionaryAddIn.MessageKey03
                    result = DictionaryAddIn.ElasticForm10
                Case DictionaryAddIn.MessageKey16
                    result = DictionaryAddIn.ElasticForm11
                Case DictionaryAddIn.ScreenTitleProcB
                    result = DictionaryAddIn.ElasticForm12
                Case DictionaryAddIn.ScreenTitleProcC
                    result = DictionaryAddIn.ElasticForm13
                Case DictionaryAddIn.MessageKey50
                    result = DictionaryAddIn.ElasticForm14
                Case DictionaryAddIn.MessageKey09
                    result = DictionaryAddIn.ElasticForm15
                ' Two names reach SecondGridForm, and the second one comes from StringTable in the
                ' same way as above.
                Case DictionaryAddIn.MessageKey02, StringTable.ReadString(818885)
                    result = DictionaryAddIn.SecondGridForm
                Case DictionaryAddIn.MessageKey10
                    result = DictionaryAddIn.ElasticForm16
                Case DictionaryAddIn.MessageKey08
                    result = DictionaryAddIn.ElasticForm17
                Case DictionaryAddIn.MessageKey07
                    result = DictionaryAddIn.ElasticForm18
                Case DictionaryAddIn.MessageKey47
                    result = DictionaryAddIn.ElasticForm19
                Case DictionaryAddIn.MessageKey40
                    result = DictionaryAddIn.ElasticForm20
                ' Like the first two grid-form branches, this one accepts a second name from
                ' StringTable and returns ElasticForm21 for either name.
                Case DictionaryAddIn.MessageKey04, StringTable.ReadString(818938)
                    result = DictionaryAddIn.ElasticForm21
                Case DictionaryAddIn.MessageKey39
                    result = DictionaryAddIn.ElasticForm22
                Case DictionaryAddIn.MessageKey41
                    result = DictionaryAddIn.ElasticForm23
                Case DictionaryAddIn.MessageKey42
                    ' The grid forms are interleaved with the numbered elastic forms rather than
                    ' grouped. Branch order changes the result only where key texts coincide, so
                    ' moving a branch alters behaviour only if its key is shared with another
                    ' branch.
                    result = DictionaryAddIn.SixthGridForm
                Case DictionaryAddIn.ExtraKey01
                    result = DictionaryAddIn.ElasticForm24
                Case DictionaryAddIn.MessageKey43
                    result = DictionaryAddIn.ElasticForm25
                Case DictionaryAddIn.Choice50
                    result = DictionaryAddIn.ElasticForm26
                Case DictionaryAddIn.Choice49
                    result = DictionaryAddIn.ElasticForm27
                Case DictionaryAddIn.MessageKey23
                    result = DictionaryAddIn.ElasticForm28
                Case DictionaryAddIn.Choice18
                    result = DictionaryAddIn.ElasticForm29
                Case DictionaryAddIn.MessageKey24
                    result = DictionaryAddIn.ElasticForm30
                Case DictionaryAddIn.ScreenTitleSkipAu
                    result = DictionaryAddIn.ElasticForm31
                Case DictionaryAddIn.MessageKey06
                    result = DictionaryAddIn.ElasticForm32
                Case DictionaryAddIn.Choice19
                    result = DictionaryAddIn.ElasticForm33
                Case DictionaryAddIn.MessageKey51
                    result = DictionaryAddIn.ThirdGridForm
                Case DictionaryAddIn.MessageKey49
                    result = DictionaryAddIn.FourthGridForm
                Case DictionaryAddIn.MessageKey33
                    result = DictionaryAddIn.ElasticForm34
                Case DictionaryAddIn.ScreenTitleSkipAt
                    result = DictionaryAddIn.ElasticForm35
                Case DictionaryAddIn.MessageKey32
                    result = DictionaryAddIn.ElasticForm36
                Case DictionaryAddIn.MessageKey35
                    result = DictionaryAddIn.ElasticForm37
                Case DictionaryAddIn.MessageKey52
                    result = DictionaryAddIn.ElasticForm38
                Case DictionaryAddIn.MessageKey36
                    result = DictionaryAddIn.ElasticForm39
                Case DictionaryAddIn.ScreenTitleSkipBe
                    result = DictionaryAddIn.ElasticForm40
                Case DictionaryAddIn.ScreenTitleSkipBf
                    result = DictionaryAddIn.ElasticForm41
                Case DictionaryAddIn.Choice45
                    result = DictionaryAddIn.ElasticForm42
                Case DictionaryAddIn.Choice14
                    result = DictionaryAddIn.ElasticForm43
                Case DictionaryAddIn.Choice15
                    result = DictionaryAddIn.ElasticForm44
                Case DictionaryAddIn.Choice16
                    result = DictionaryAddIn.ElasticForm45
                Case DictionaryAddIn.ScreenTitleSkipAp
                    result = DictionaryAddIn.ElasticForm46
                Case DictionaryAddIn.ScreenTitleSkipAq
                    result = DictionaryAddIn.ElasticForm47
                Case DictionaryAddIn.ScreenTitleSkipAr
                    result = DictionaryAddIn.ElasticForm48
                Case DictionaryAddIn.MessageKey17
                    ' FifthGridForm is reached by a single key only, unlike the first two grid
                    ' forms, which also accept names from StringTable.
                    result = DictionaryAddIn.FifthGridForm
                Case DictionaryAddIn.MessageKey46
                    result = DictionaryAddIn.ElasticForm49
                Case DictionaryAddIn.MessageKey29
                    result = DictionaryAddIn.ElasticForm50
                Case DictionaryAddIn.MessageKey30
                    result = DictionaryAddIn.ElasticForm51
                Case DictionaryAddIn.MessageKey31
                    result = DictionaryAddIn.ElasticForm52
                Case DictionaryAddIn.MessageKey15
                    result = DictionaryAddIn.ElasticForm53
                Case DictionaryAddIn.MessageKey19
                    result = DictionaryAddIn.ElasticForm54
                Case DictionaryAddIn.Choice32
                    result = DictionaryAddIn.ElasticForm55
                Case DictionaryAddIn.Choice33
                    result = DictionaryAddIn.ElasticForm56
                Case DictionaryAddIn.Choice46
                    result = DictionaryAddIn.ElasticForm57
                Case DictionaryAddIn.Choice47
                    result = DictionaryAddIn.ElasticForm58
                Case DictionaryAddIn.Choice48
                    result = DictionaryAddIn.ElasticForm59
                Case DictionaryAddIn.MessageKey44
                    result = DictionaryAddIn.ElasticForm60
                Case DictionaryAddIn.MessageKey45
                    result = DictionaryAddIn.ElasticForm61
                Case DictionaryAddIn.MessageKey18
                    result = DictionaryAddIn.ElasticForm62
                Case DictionaryAddIn.MessageKey20
                    result = DictionaryAddIn.ElasticForm63
                Case DictionaryAddIn.ScreenTitleSkipR
                    result = DictionaryAddIn.ElasticForm64
                Case DictionaryAddIn.ScreenTitleSkipT
                    result = DictionaryAddIn.ElasticForm65
                Case DictionaryAddIn.MessageKey22
                    result = DictionaryAddIn.ElasticForm66
                Case DictionaryAddIn.ScreenTitleSkipS
                    result = DictionaryAddIn.ElasticForm67
                Case DictionaryAddIn.ScreenTitleSkipU
                    result = DictionaryAddIn.ElasticForm68
                Case DictionaryAddIn.ScreenTitleSkipAh
                    result = DictionaryAddIn.ElasticForm69
                Case DictionaryAddIn.ScreenTitleSkipAd
                    result = DictionaryAddIn.ElasticForm70
                Case DictionaryAddIn.ScreenTitleSkipAe
                    result = DictionaryAddIn.ElasticForm71
                Case DictionaryAddIn.ScreenTitleSkipBn
                    result = DictionaryAddIn.ElasticForm72
                Case DictionaryAddIn.Choice06
                    result = DictionaryAddIn.ElasticForm73
                Case DictionaryAddIn.Choice43
                    result = DictionaryAddIn.ElasticForm74
                Case DictionaryAddIn.MessageKey37
                    result = DictionaryAddIn.ElasticForm75
                Case DictionaryAddIn.MessageKey38
                    result = DictionaryAddIn.ElasticForm76
                Case DictionaryAddIn.Choice53
                    result = DictionaryAddIn.ElasticForm77
                Case DictionaryAddIn.Choice54
                    result = DictionaryAddIn.ElasticForm78
                Case DictionaryAddIn.Choice55
                    result = DictionaryAddIn.ElasticForm79
                Case DictionaryAddIn.MessageKey12
                    result = DictionaryAddIn.ElasticForm80
                Case DictionaryAddIn.MessageKey13
                    result = DictionaryAddIn.ElasticForm81
                Case DictionaryAddIn.MessageKey14
                    result = DictionaryAddIn.ElasticForm82
                Case DictionaryAddIn.ScreenTitleSkipAm
                    result = DictionaryAddIn.ElasticForm83
                Case DictionaryAddIn.ScreenTitleSkipAj
                    result = DictionaryAddIn.ElasticForm84
                Case DictionaryAddIn.ScreenTitleSkipAl
                    result = DictionaryAddIn.ElasticForm85
                Case DictionaryAddIn.ScreenTitleSkipAk
                    result = DictionaryAddIn.ElasticForm86
                Case DictionaryAddIn.ScreenTitleSkipAo
                    result = DictionaryAddIn.ElasticForm87
                Case DictionaryAddIn.ScreenTitleSkipAn
                    result = DictionaryAddIn.ElasticForm88
                ' This is the last branch, and there is no Case Else. A name matching none of the
                ' keys therefore leaves the default form from the top of the method in result.
                Case DictionaryAddIn.ScreenTitleMain
                    result = DictionaryAddIn.ElasticForm89
            End Select
        Catch ex As Exception

        End Try
        ' This line is reached after a normal match, after a miss, and after a swallowed
        ' exception. After an exception, the value is the default form unless an assignment had
        ' already completed, and the exception itself is neither logged nor rethrown.
        Return result
    End Function

End Class
End Namespace
