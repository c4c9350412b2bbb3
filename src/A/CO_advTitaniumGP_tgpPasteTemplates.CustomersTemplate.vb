' Builds one template string from numbered StringTable entries, stamps it with the running
' assembly's version, and passes the finished text to CO_HtmlToClipBoard after first clearing the
' clipboard. The output is fixed by the order of appends: an opening section, a first optional
' block, a middle section, a second optional block, then a closing entry. Both optional blocks
' depend on the shared flag CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended, which this code reads
' but never sets. Any failure is reported along with whatever text had been built so far, and the
' exception then still reaches the caller.
Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

        ''' <summary>
        ''' Takes no arguments and returns nothing, so its whole effect is the clipboard clear plus
        ''' whatever CO_HtmlToClipBoard does with the text. The only input besides the string table
        ''' and the assembly version is the CO_TemplateExtended flag.
        ''' </summary>
        Public Shared Sub CO_GetCustomersTemplate()

            ' Declared outside the Try so the Catch can pass the partly built text to the handler.
            ' It starts as Nothing so that a failure before the first assignment, such as in
            ' Clipboard.Clear, reports Nothing rather than an empty or stale string.
            Dim sTemplate As String = Nothing


            ' Every step, from clearing the clipboard to the final hand-off, is inside this block,
            ' so a failure at any point goes through the same report-and-rethrow path.
            Try

                ' The clipboard is emptied before any text is built. So if a StringTable lookup or
                ' the hand-off fails later, the clipboard is left empty rather than holding its
                ' earlier contents.
                Clipboard.Clear()

                sTemplate = StringTable.GetString(2923068) & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & StringTable.GetString(2672475)

                ' The unconditional opening section runs from here to the fourth repeated entry
                ' below, 31 appends in all. Each lookup is appended in place, so moving or
                ' removing a line changes the layout of the output.
                sTemplate &= StringTable.GetString(2672514)
                sTemplate &= StringTable.GetString(2845517)
                sTemplate &= StringTable.GetString(2672665)
                sTemplate &= StringTable.GetString(2672901)
                sTemplate &= StringTable.GetString(2672932)
                sTemplate &= StringTable.GetString(2755161)
                sTemplate &= StringTable.GetString(2923328)
                sTemplate &= StringTable.GetString(2680085)
                sTemplate &= StringTable.GetString(2680233)
                sTemplate &= StringTable.GetString(2698902)
                sTemplate &= StringTable.GetString(2923574)
                sTemplate &= StringTable.GetString(2923714)
                sTemplate &= StringTable.GetString(2875685)
                sTemplate &= StringTable.GetString(2923854)
                sTemplate &= StringTable.GetString(2923986)
                ' Entry 2698902 is appended again here, as it is several times throughout the
                ' method. Repeats are separate copies of the same text, so each occurrence counts
                ' toward the output.
                sTemplate &= StringTable.GetString(2698902)
                sTemplate &= StringTable.GetString(2924126)
                sTemplate &= StringTable.GetString(2698902)
                ' The same entry is appended four times in a row here, and once more a few lines
                ' later. Changing how many times it is repeated changes the output.
                sTemplate &= StringTable.GetString(2924310)
                sTemplate &= StringTable.GetString(2924310)
                sTemplate &= StringTable.GetString(2924310)
                sTemplate &= StringTable.GetString(2924310)
                sTemplate &= StringTable.GetString(2924341)
                sTemplate &= StringTable.GetString(2924372)
                sTemplate &= StringTable.GetString(2845823)
                sTemplate &= StringTable.GetString(2924403)
                sTemplate &= StringTable.GetString(2924310)
                ' These four identical appends end the opening section. What follows is the same
                ' whether or not the extended form is on.
                sTemplate &= StringTable.GetString(2698952)
                sTemplate &= StringTable.GetString(2698952)
                sTemplate &= StringTable.GetString(2698952)
                sTemplate &= StringTable.GetString(2698952)

                ' The first optional block, 74 appends in all. It is added only when
                ' CO_TemplateExtended is True; when it is False the middle section follows the
                ' opening section directly.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                    sTemplate &= StringTable.GetString(2924432)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2924461)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2721902)
                    sTemplate &= StringTable.GetString(2721902)
                    sTemplate &= StringTable.GetString(2722394)
                    sTemplate &= StringTable.GetString(2722394)
                    sTemplate &= StringTable.GetString(2698933)
                    sTemplate &= StringTable.GetString(2721902)
                    sTemplate &= StringTable.GetString(2698933)
                    sTemplate &= StringTable.GetString(2698933)
                    sTemplate &= StringTable.GetString(2845823)
                    sTemplate &= StringTable.GetString(2722425)
                    sTemplate &= StringTable.GetString(2924621)
                    sTemplate &= StringTable.GetString(2924789)
                    sTemplate &= StringTable.GetString(2924967)
                    sTemplate &= StringTable.GetString(2925070)
                    sTemplate &= StringTable.GetString(2925171)
                    sTemplate &= StringTable.GetString(2925363)
                    sTemplate &= StringTable.GetString(2925468)
                    sTemplate &= StringTable.GetString(2925585)
                    sTemplate &= StringTable.GetString(2925771)
                    sTemplate &= StringTable.GetString(2925868)
                    sTemplate &= StringTable.GetString(2926114)
                    sTemplate &= StringTable.GetString(2926374)
                    sTemplate &= StringTable.GetString(2926578)
                    sTemplate &= StringTable.GetString(2926685)
                    sTemplate &= StringTable.GetString(2926855)
                    sTemplate &= StringTable.GetString(2927063)
                    sTemplate &= StringTable.GetString(2927297)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2721902)
                    sTemplate &= StringTable.GetString(2698933)
                    sTemplate &= StringTable.GetString(2722394)
                    sTemplate &= StringTable.GetString(2721902)
                    sTemplate &= StringTable.GetString(2927485)
                    sTemplate &= StringTable.GetString(2875716)
                    sTemplate &= StringTable.GetString(2875716)
                    sTemplate &= StringTable.GetString(2875716)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2927592)
                    sTemplate &= StringTable.GetString(2927822)
                    sTemplate &= StringTable.GetString(2928050)
                    sTemplate &= StringTable.GetString(2928274)
                    sTemplate &= StringTable.GetString(2928498)
                    sTemplate &= StringTable.GetString(2928724)
                    sTemplate &= StringTable.GetString(2928938)
                    sTemplate &= StringTable.GetString(2929092)
                    sTemplate &= StringTable.GetString(2929264)
                    sTemplate &= StringTable.GetString(2698902)
                    sTemplate &= StringTable.GetString(2929448)
                    sTemplate &= StringTable.GetString(2929612)
                    ' Entry 2720870 is appended ten times in a row. The count of repeats is part
                    ' of the output, so it must be kept as it is.
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2720870)
                    sTemplate &= StringTable.GetString(2722394)
                    sTemplate &= StringTable.GetString(2698933)
                    sTemplate &= StringTable.GetString(2722394)
                    sTemplate &= StringTable.GetString(2929721)
                    sTemplate &= StringTable.GetString(2929941)
                End If

                ' The middle section, 23 appends, is written on every call, whatever the flag
                ' says. In the extended form it comes after the first optional block; otherwise it
                ' comes straight after the opening section.
                sTemplate &= StringTable.GetString(2680233)
                sTemplate &= StringTable.GetString(2930189)
                sTemplate &= StringTable.GetString(2930545)
                sTemplate &= StringTable.GetString(2930813)
                sTemplate &= StringTable.GetString(2931075)
                sTemplate &= StringTable.GetString(2931349)
                sTemplate &= StringTable.GetString(2931615)
                sTemplate &= StringTable.GetString(2931889)
                sTemplate &= StringTable.GetString(2932171)
                sTemplate &= StringTable.GetString(2932451)
                sTemplate &= StringTable.GetString(2831959)
                sTemplate &= StringTable.GetString(2932735)
                sTemplate &= StringTable.GetString(2933023)
                sTemplate &= StringTable.GetString(2933311)
                sTemplate &= StringTable.GetString(2933603)
                sTemplate &= StringTable.GetString(2933859)
                sTemplate &= StringTable.GetString(2934117)
                sTemplate &= StringTable.GetString(2934381)
                sTemplate &= StringTable.GetString(2934653)
                sTemplate &= StringTable.GetString(2934915)
                sTemplate &= StringTable.GetString(2935181)
                sTemplate &= StringTable.GetString(2935447)
                sTemplate &= StringTable.GetString(2935717)

                ' The flag is read a second time here rather than stored once, so both optional
                ' blocks match only if CO_TemplateExtended does not change while this method runs.
                ' When it stays True, this 74-append block follows the middle section.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                    sTemplate &= StringTable.GetString(2935971)
                    sTemplate &= StringTable.GetString(2798055)
                    sTemplate &= StringTable.GetString(2886223)
                    sTemplate &= StringTable.GetString(2936235)
                    sTemplate &= StringTable.GetString(2936527)
                    sTemplate &= StringTable.GetString(2936831)
                    sTemplate &= StringTable.GetString(2937135)
                    sTemplate &= StringTable.GetString(2831119)
                    sTemplate &= StringTable.GetString(2830841)
                    sTemplate &= StringTable.GetString(2937433)
                    sTemplate &= StringTable.GetString(2937713)
                    sTemplate &= StringTable.GetString(2937993)
                    sTemplate &= StringTable.GetString(2938263)
                    sTemplate &= StringTable.GetString(2938533)
                    sTemplate &= StringTable.GetString(2883073)
                    sTemplate &= StringTable.GetString(2938809)
                    sTemplate &= StringTable.GetString(2939099)
                    sTemplate &= StringTable.GetString(2802429)
                    sTemplate &= StringTable.GetString(2939389)
                    sTemplate &= StringTable.GetString(2939655)
                    sTemplate &= StringTable.GetString(2939925)
                    sTemplate &= StringTable.GetString(2940209)
                    sTemplate &= StringTable.GetString(2940499)
                    sTemplate &= StringTable.GetString(2940787)
                    sTemplate &= StringTable.GetString(2941073)
                    sTemplate &= StringTable.GetString(2941365)
                    sTemplate &= StringTable.GetString(2941669)
                    sTemplate &= StringTable.GetString(2941949)
                    sTemplate &= StringTable.GetString(2942233)
                    sTemplate &= StringTable.GetString(2942517)
                    sTemplate &= StringTable.GetString(2942815)
                    sTemplate &= StringTable.GetString(2943105)
                    sTemplate &= StringTable.GetString(2943399)
                    sTemplate &= StringTable.GetString(2943677)
                    sTemplate &= StringTable.GetString(2943953)
                    sTemplate &= StringTable.GetString(2944251)
                    sTemplate &= StringTable.GetString(2944549)
                    sTemplate &= StringTable.GetString(2944825)
                    ' Several entries in this block have IDs that also appear elsewhere in the
                    ' program's string table. They are still appended at this exact point, so the
                    ' order here decides where their text lands.
                    sTemplate &= StringTable.GetString(2816584)
                    sTemplate &= StringTable.GetString(2945109)
                    sTemplate &= StringTable.GetString(2945375)
                    sTemplate &= StringTable.GetString(2945645)
                    sTemplate &= StringTable.GetString(2945917)
                    sTemplate &= StringTable.GetString(2946193)
                    sTemplate &= StringTable.GetString(2885607)
                    sTemplate &= StringTable.GetString(2889485)
                    sTemplate &= StringTable.GetString(2735264)
                    sTemplate &= StringTable.GetString(2946469)
                    sTemplate &= StringTable.GetString(2946745)
                    sTemplate &= StringTable.GetString(2947051)
                    sTemplate &= StringTable.GetString(2947353)
                    sTemplate &= StringTable.GetString(2947655)
                    sTemplate &= StringTable.GetString(2947959)
                    sTemplate &= StringTable.GetString(2948249)
                    sTemplate &= StringTable.GetString(2948531)
                    sTemplate &= StringTable.GetString(2948831)
                    sTemplate &= StringTable.GetString(2815200)
                    sTemplate &= StringTable.GetString(2949143)
                    sTemplate &= StringTable.GetString(2949423)
                    sTemplate &= StringTable.GetString(2949693)
                    sTemplate &= StringTable.GetString(2949995)
                    sTemplate &= StringTable.GetString(2950269)
                    sTemplate &= StringTable.GetString(2896417)
                    sTemplate &= StringTable.GetString(2950559)
                    sTemplate &= StringTable.GetString(2950863)
                    sTemplate &= StringTable.GetString(2951175)
                    sTemplate &= StringTable.GetString(2951469)
                    sTemplate &= StringTable.GetString(2951753)
                    sTemplate &= StringTable.GetString(2952055)
                    sTemplate &= StringTable.GetString(2952363)
                    sTemplate &= StringTable.GetString(2952665)
                    sTemplate &= StringTable.GetString(2952949)
                    sTemplate &= StringTable.GetString(2953225)
                    ' Last entry of the second optional block. With the flag False the output
                    ' jumps from the middle section straight to the closing entry below.
                    sTemplate &= StringTable.GetString(2953595)
                End If

                ' The closing entry is appended on every path, so both the basic and the extended
                ' forms end with the same text.
                sTemplate &= StringTable.GetString(2679648)

                ' The finished string is handed over in one call, and only after every append has
                ' succeeded. Any lookup failure skips this call and leaves the clipboard as it was
                ' after the clear above.
                CO_HtmlToClipBoard(sTemplate)

            Catch ex As System.Exception

                ' The handler receives the exception and the text built so far. That text shows
                ' how far assembly got, and it is Nothing if the failure came before the first
                ' assignment.
                ExceptionHandling.HandleException(ex, sTemplate)
                ' A bare Throw rethrows the same exception with its original stack trace, so
                ' callers still see the failure after it has been reported.
                Throw

            End Try

        End Sub

    End Class

End Namespace
