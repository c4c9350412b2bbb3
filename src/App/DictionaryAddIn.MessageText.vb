' Translates a lookup key into the text of one of the class's shared message, choice or
' screen-title members. The single function compares the caller's key against a fixed sequence of
' strings obtained from StringTable.ReadString and hands back the member paired with the first
' string that matches. Nothing is cached between calls, so each call reads its candidate strings
' afresh. Keys that match no entry yield an empty string rather than an error, so callers cannot
' tell an unknown key from a member whose text is empty.
Namespace App
    Partial Friend Class DictionaryAddIn

        ''' <summary>
        ''' Shared, so it can be called without an add-in instance; the key must be spelled exactly
        ''' as the string that StringTable.ReadString returns for the wanted entry, since the Case
        ''' tests are plain equality checks.
        ''' </summary>
        Friend Shared Function GetMessageText(ByVal key As String) As String
            ' Starting from an empty string gives the fallback result for any key that falls
            ' through every Case.
            Dim result As String = ""

            ' Visual Basic evaluates Case expressions top to bottom and stops at the first match,
            ' so a key matching the entry read at 118050 first triggers every ReadString call
            ' above it; lookup cost grows with how far down its entry sits.
            Select Case key

                ' Each Case value is fetched by numeric id at call time rather than written
                ' inline, so the accepted keys are whatever the string table yields for these ids.
                Case StringTable.ReadString(115540)
                    result = MessageKey01

                Case StringTable.ReadString(115555)
                    result = MessageKey11

                Case StringTable.ReadString(115608)
                    result = Choice06

                Case StringTable.ReadString(115691)
                    result = Choice42

                Case StringTable.ReadString(115754)
                    result = Choice44

                Case StringTable.ReadString(115809)
                    result = MessageKey48

                Case StringTable.ReadString(115874)
                    result = Choice03

                Case StringTable.ReadString(115941)
                    result = Choice04

                Case StringTable.ReadString(116002)
                    result = Choice46

                Case StringTable.ReadString(116057)
                    result = Choice47

                Case StringTable.ReadString(116114)
                    result = MessageKey20

                Case StringTable.ReadString(116181)
                    result = MessageKey21

                Case StringTable.ReadString(116264)
                    result = MessageKey22

                Case StringTable.ReadString(116325)
                    result = MessageKey30

                Case StringTable.ReadString(116378)
                    result = MessageKey17

                Case StringTable.ReadString(116435)
                    result = MessageKey46

                Case StringTable.ReadString(116494)
                    result = MessageKey29

                Case StringTable.ReadString(116553)
                    result = MessageKey31

                Case StringTable.ReadString(116610)
                    result = MessageKey19

                Case StringTable.ReadString(116657)
                    result = MessageKey15

                Case StringTable.ReadString(116708)
                    result = MessageKey18

                ' Screen-title members are mixed in with message and choice members; the function
                ' treats them all alike and only returns the member's current value.
                Case StringTable.ReadString(116787)
                    result = ScreenTitleSkipBn

                Case StringTable.ReadString(116852)
                    result = MessageKey44

                Case StringTable.ReadString(116909)
                    result = MessageKey45

                ' MessageKey12 is also returned for the entry read at 119801, so two different
                ' keys can produce the same text; changing MessageKey12 affects both.
                Case StringTable.ReadString(116978)
                    result = MessageKey12

                Case StringTable.ReadString(117033)
                    result = MessageKey13

                Case StringTable.ReadString(117108)
                    result = MessageKey14

                Case StringTable.ReadString(117181)
                    result = MessageKey10

                Case StringTable.ReadString(117242)
                    result = MessageKey25

                Case StringTable.ReadString(117313)
                    result = MessageKey08

                Case StringTable.ReadString(117370)
                    result = MessageKey07

                Case StringTable.ReadString(117423)
                    result = MessageKey06

                Case StringTable.ReadString(117500)
                    result = MessageKey24

                Case StringTable.ReadString(117569)
                    result = MessageKey28

                ' Choice members are interleaved with message members in no grouping order, so
                ' when adding an entry, placement matters only if its key could equal one already
                ' listed, because the earlier Case would win.
                Case StringTable.ReadString(117644)
                    result = Choice19

                Case StringTable.ReadString(117703)
                    result = MessageKey23

                Case StringTable.ReadString(117782)
                    result = ScreenTitleSkipAp

                Case StringTable.ReadString(117853)
                    result = MessageKey52

                Case StringTable.ReadString(117942)
                    result = ScreenTitleSkipAq

                Case StringTable.ReadString(117989)
                    result = ScreenTitleSkipAr

                Case StringTable.ReadString(118050)
                    result = MessageKey33

                Case StringTable.ReadString(118129)
                    result = MessageKey32

                Case StringTable.ReadString(118196)
                    result = MessageKey34

                Case StringTable.ReadString(118267)
                    result = MessageKey27

                Case StringTable.ReadString(118330)
                    result = MessageKey26

                Case StringTable.ReadString(118401)
                    result = MessageKey35

                Case StringTable.ReadString(118484)
                    result = MessageKey36

                Case StringTable.ReadString(118575)
                    result = MessageKey51

                Case StringTable.ReadString(118614)
                    result = MessageKey49

                Case StringTable.ReadString(118669)
                    result = MessageKey50

                Case StringTable.ReadString(118724)
                    result = Choice15

                Case StringTable.ReadString(118781)
                    result = MessageKey02

                Case StringTable.ReadString(118830)
                    result = MessageKey03

                Case StringTable.ReadString(118879)
                    result = MessageKey16

                Case StringTable.ReadString(118928)
                    result = MessageKey09

                Case StringTable.ReadString(118981)
                    result = MessageKey04

                Case StringTable.ReadString(119024)
                    result = MessageKey05

                Case StringTable.ReadString(119081)
                    result = MessageKey40

                Case StringTable.ReadString(119116)
                    result = Choice14

                Case StringTable.ReadString(119155)
                    result = Choice16

                Case StringTable.ReadString(119210)
                    result = MessageKey42

                Case StringTable.ReadString(119273)
                    result = MessageKey43

                Case StringTable.ReadString(119354)
                    result = MessageKey39

                Case StringTable.ReadString(119393)
                    result = Choice49

                Case StringTable.ReadString(119430)
                    result = Choice50

                Case StringTable.ReadString(119465)
                    result = MessageKey41

                Case StringTable.ReadString(119500)
                    result = MessageKey37

                Case StringTable.ReadString(119565)
                    result = MessageKey38

                Case StringTable.ReadString(119630)
                    result = Choice53

                Case StringTable.ReadString(119689)
                    result = Choice54

                Case StringTable.ReadString(119746)
                    result = Choice55

                ' Second mapping to MessageKey12; if the strings read at 116978 and 119801 were
                ' ever equal, this branch would be unreachable because the earlier Case matches
                ' first.
                Case StringTable.ReadString(119801)
                    result = MessageKey12

                ' ScreenTitleMain is reachable only through this one key.
                Case StringTable.ReadString(119870)
                    result = ScreenTitleMain

                Case StringTable.ReadString(119905)
                    result = MessageKey47

                ' Last Case; a key that gets past here has been compared against every entry
                ' without a match and leaves result unchanged.
                Case StringTable.ReadString(119950)
                    result = Choice48

            End Select

            ' Returns either the matched member's value or the empty string set at the start; no
            ' exception is raised for an unrecognised key.
            Return result
        End Function

    End Class
End Namespace
