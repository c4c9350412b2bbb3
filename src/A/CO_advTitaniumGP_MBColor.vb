' Keeps one colour both as 8-bit RGB channels with alpha and as whole-number hue in degrees with
' saturation and value in percent, and converts between the two. Building from a
' System.Drawing.Color fills the RGB fields and then derives HSV through CO_HSV. Building from
' alpha and HSV calls CO_GetColor, which writes the RGB fields back as a side effect. CO_ColorMax
' and CO_ColorMin leave the largest and smallest channel, and which channel each is, in shared
' fields that the hue and saturation routines read straight after calling them. The class is
' compiled only when the CodeDesignGP constant is True.
#If CodeDesignGP = True Then

    Imports System.Text
    Imports System.Runtime.InteropServices
    Imports System.Drawing.Drawing2D



    Namespace A

        Public Class CO_advTitaniumGP_MBColor

            ''' <summary>
            ''' Alpha is 255 (opaque) unless a constructor or CO_AC sets it.
            ''' </summary>
            Private CO__ac As UInteger = 255
            Private CO__rc As Integer = 0
            Private CO__gc As Integer = 0
            Private CO__bc As Integer = 0
            ''' <summary>
            ''' Hue in degrees; this field and the saturation and value fields below are kept within
            ''' 0 to 360 and 0 to 100 only when they are set through the Single properties.
            ''' </summary>
            Private CO__hc As Integer = 0
            Private CO__sc As Integer = 0
            Private CO__vc As Integer = 0
            ''' <summary>
            ''' Scratch results of CO_ColorMax and CO_ColorMin. They are current only right after
            ''' those calls, so every reader runs them first.
            ''' </summary>
            Private CO_maxval As Integer = 0
            Private CO_minval As Integer = 0
            ''' <summary>
            ''' Names the channel that held the maximum or minimum, with ties settled as in
            ''' CO_ColorMax and CO_ColorMin.
            ''' </summary>
            Private CO_CompMax As CO_advTitaniumGP_MBColor.k
            Private CO_CompMin As k


            Public Sub New(ByVal _cc As System.Drawing.Color)
                CO__rc = _cc.R
                CO__gc = _cc.G
                CO__bc = _cc.B
                CO__ac = _cc.A
                ' Must come after the channel assignments, because the HSV getters read the RGB
                ' fields.
                Me.CO_HSV()
            End Sub


            ''' <summary>
            ''' These values are stored as given, without the clamping that the HSV property setters
            ''' apply.
            ''' </summary>
            Public Sub New(ByVal _ac As UInteger, ByVal _hc As Integer, ByVal _sc As Integer, ByVal _vc As Integer)

                Me.CO__hc = _hc
                Me.CO__sc = _sc
                Me.CO__vc = _vc
                Me.CO__ac = _ac

                ' Called for its side effect: it fills CO__rc, CO__gc and CO__bc from the HSV
                ' values just stored.
                Dim c_Color As System.Drawing.Color = CO_GetColor()
            End Sub


#Region "Color Half"
            Public Enum k
                CO_RED
                CO_GREEN
                CO_BLUE
                CO_NONE
            End Enum


            Public Property CO_AC() As UInteger
                Get
                    Return CO__ac
                End Get
                Set(value As UInteger)
                    ' Only the upper limit is enforced here and in the three channel setters
                    ' below, so a negative channel value is kept as given.
                    CO__ac = Math.Min(value, 255)
                End Set
            End Property

            Public Property CO_RC() As Integer
                Get
                    Return CO__rc
                End Get
                Set(value As Integer)
                    CO__rc = Math.Min(value, 255)
                End Set
            End Property

            Public Property CO_GC() As Integer
                Get
                    Return CO__gc
                End Get
                Set(value As Integer)
                    CO__gc = Math.Min(value, 255)
                End Set
            End Property

            Public Property CO_BC() As Integer
                Get
                    Return CO__bc
                End Get
                Set(value As Integer)
                    CO__bc = Math.Min(value, 255)
                End Set
            End Property

#End Region


            ''' <summary>
            ''' Turns the stored HSV into a Color and overwrites the RGB fields on the way. The top
            ''' channel is 255 * V and the bottom channel is 255 * (1 - S) * V.
            ''' </summary>
            Public Function CO_GetColor() As System.Drawing.Color

                Dim CO_minChannel As Integer
                Dim CO_grey As Integer

                Dim Hi As Double
                Dim S As Double
                Dim V As Double

                Hi = CO__hc / 360.0F
                S = CO__sc / 100.0F
                V = CO__vc / 100.0F

                ' Zero saturation is grey: every channel is 255 * V, e.g. V = 0.4 gives 102,
                ' with CO__ac kept as in the other branch.
                If CO__sc = 0 Then
                    CO_grey = (255 * V)
                    CO__rc = CO_grey
                    CO__gc = CO_grey
                    CO__bc = CO_grey
                    Return System.Drawing.Color.FromArgb(CO__ac, CO__rc, CO__gc, CO__bc)
                Else
                    ' e.g. S = 0.5 and V = 1 give 127.5, which becomes 128 when stored as an
                    ' Integer.
                    CO_minChannel = (255 * (1.0 - S) * V)
                    ' Picks the 60-degree sector. Integer division followed by Mod 6 sends hue 360
                    ' to sector 0, the same as hue 0.
                    Select Case (CO__hc \ 60) Mod 6
                        Case 0

                            ' Red is at the top and blue at the bottom, while green rises with the
                            ' offset into the sector; e.g. hue 30 at full S and V gives green
                            ' 127.5, stored as 128.
                            CO_RC = (255 * V)
                            CO_GC = (((255 * V) - CO_minChannel) * ((CO_HC Mod 60.0F) / 60.0F) + CO_minChannel)
                            CO_BC = CO_minChannel
                        Case 1

                            ' A falling channel uses (60 - offset) / 60; e.g. hue 90 gives red 255
                            ' * 30 / 60 = 127.5, stored as 128, with green at 255.
                            CO_RC = (((255 * V) - CO_minChannel) * ((60.0F - (CO_HC Mod 60.0F)) / 60.0F) + CO_minChannel)
                            CO_GC = (255 * V)
                            CO_BC = CO_minChannel
                        Case 2

                            ' Green is at the top, and blue rises from the bottom.
                            CO_RC = CO_minChannel
                            CO_GC = (255 * V)
                            CO_BC = (((255 * V) - CO_minChannel) * ((CO_HC Mod 60.0F) / 60.0F) + CO_minChannel)
                        Case 3

                            ' Blue is at the top, and green falls toward the bottom.
                            CO_RC = CO_minChannel
                            CO_GC = (((255 * V) - CO_minChannel) * ((60.0F - (CO_HC Mod 60.0F)) / 60.0F) + CO_minChannel)
                            CO_BC = (255 * V)
                        Case 4

                            ' Blue is at the top, and red rises from the bottom.
                            CO_RC = (((255 * V) - CO_minChannel) * ((CO_HC Mod 60.0F) / 60.0F) + CO_minChannel)
                            CO_GC = CO_minChannel
                            CO_BC = (255 * V)
                        Case 5
                            ' Red is at the top, and blue falls back toward the bottom as the hue
                            ' nears 360.
                            CO_RC = (255 * V)
                            CO_GC = CO_minChannel
                            CO_BC = (((255 * V) - CO_minChannel) * ((60.0F - (CO_HC Mod 60.0F)) / 60.0F) + CO_minChannel)
                    End Select
                    ' The branch assignments went through the channel properties, so the fields
                    ' read here hold rounded Integers.
                    Return System.Drawing.Color.FromArgb(CO__ac, CO__rc, CO__gc, CO__bc)
                End If

            End Function

            ''' <summary>
            ''' Exposed as Single but stored as Integer, so a fractional hue is rounded when set,
            ''' and the Mod 60 offset in CO_GetColor works in whole degrees.
            ''' </summary>
            Public Property CO_HC() As Single
                Get
                    Return CO__hc
                End Get
                Set(value As Single)
                    CO__hc = Math.Min(value, 360.0F)
                    CO__hc = Math.Max(CO_HC, 0.0F)
                End Set
            End Property

            Public Property CO_SC() As Single
                Get
                    Return CO__sc
                End Get
                Set(value As Single)
                    CO__sc = Math.Min(value, 100.0F)
                    CO__sc = Math.Max(CO_SC, 0.0F)
                End Set
            End Property

            Public Property CO_VC() As Single
                Get
                    Return CO__vc
                End Get
                Set(value As Single)
                    CO__vc = Math.Min(value, 100.0F)
                    CO__vc = Math.Max(CO_VC, 0.0F)
                End Set
            End Property

            ''' <summary>
            ''' Derives HSV from the current RGB fields. Each getter re-runs CO_ColorMax and
            ''' CO_ColorMin for itself.
            ''' </summary>
            Private Sub CO_HSV()

                Me.CO__hc = CO_GetHue()
                Me.CO__sc = CO_GetSaturation()
                Me.CO__vc = CO_GetBrightness()
            End Sub


            ''' <summary>
            ''' On ties green or blue wins over red; e.g. (100,100,50) gives green. Red is chosen
            ''' only when it is strictly above green and not below blue.
            ''' </summary>
            Public Sub CO_ColorMax()
                If CO__rc > CO__gc Then
                    If CO__rc < CO__bc Then
                        CO_maxval = CO__bc
                        CO_CompMax = CO_advTitaniumGP_MBColor.k.CO_BLUE
                    Else
                        CO_maxval = CO__rc
                        CO_CompMax = CO_advTitaniumGP_MBColor.k.CO_RED
                    End If
                Else
                    If CO__gc < CO__bc Then
                        CO_maxval = CO__bc
                        CO_CompMax = CO_advTitaniumGP_MBColor.k.CO_BLUE
                    Else
                        CO_maxval = CO__gc
                        CO_CompMax = CO_advTitaniumGP_MBColor.k.CO_GREEN
                    End If
                End If
            End Sub

            ''' <summary>
            ''' Mirrors CO_ColorMax: on ties green or blue is reported, and red is chosen only when
            ''' it is strictly below green and not above blue.
            ''' </summary>
            Public Sub CO_ColorMin()
                If CO__rc < CO__gc Then
                    If CO__rc > CO__bc Then
                        CO_minval = CO__bc
                        CO_CompMin = CO_advTitaniumGP_MBColor.k.CO_BLUE
                    Else
                        CO_minval = CO__rc
                        CO_CompMin = CO_advTitaniumGP_MBColor.k.CO_RED
                    End If
                Else
                    If CO__gc > CO__bc Then
                        CO_minval = CO__bc
                        CO_CompMin = CO_advTitaniumGP_MBColor.k.CO_BLUE
                    Else
                        CO_minval = CO__gc
                        CO_CompMin = CO_advTitaniumGP_MBColor.k.CO_GREEN
                    End If
                End If
            End Sub

            ''' <summary>
            ''' Declares no return type, so it returns an Object holding a Double; e.g. a maximum of
            ''' 200 gives 78.43, which becomes 78 when stored in CO__vc.
            ''' </summary>
            Public Function CO_GetBrightness()
                CO_ColorMax()
                Return ((100 * CO_maxval) / 255)
            End Function

            Public Function CO_GetSaturation()
                CO_ColorMax()
                CO_ColorMin()
                If CO_CompMax = CO_advTitaniumGP_MBColor.k.CO_NONE Then
                    Return 0
                ElseIf (CO_maxval = CO_minval) = False Then
                    ' e.g. max 200 and min 50 give 1 - 0.25 = 0.75, returned as 75. Equal
                    ' channels, all zeros included, take the other branch, so this division never
                    ' sees a zero maximum.
                    Dim tmp As Double = Convert.ToDouble(CDec(CO_minval) / CDec(CO_maxval))
                    tmp = Convert.ToDouble(1D - CDec(tmp))
                    tmp = Convert.ToDouble(CDec(tmp) * 100D)
                    Return Convert.ToUInt16(tmp)
                Else
                    Return 0
                End If
            End Function

            ''' <summary>
            ''' The hue is 60 times the gap between the other two channels divided by (max - min),
            ''' offset by 0, 120 or 240 for a red, green or blue maximum.
            ''' </summary>
            Public Function CO_GetHue() As UInt16
                CO_ColorMax()
                CO_ColorMin()
                If CO_maxval = CO_minval Then
                    Return 0
                ElseIf CO_CompMax = CO_advTitaniumGP_MBColor.k.CO_RED Then
                    ' With red on top and green at least blue the result is 0 to 60. Otherwise it
                    ' wraps down from 360; e.g. (255,0,51) gives 360 - 12 = 348.
                    If (CO_GC < CO_BC) = False Then
                        Dim tmp As Decimal = CDec(CO_GC - CO_BC) / CDec(CO_maxval - CO_minval)
                        Return Convert.ToUInt16(60D * tmp)
                    Else
                        Dim tmp As Decimal = CDec(CO_BC - CO_GC) / CDec(CO_maxval - CO_minval)
                        tmp = 60D * tmp
                        Return Convert.ToUInt16(360D - tmp)
                    End If
                ElseIf CO_CompMax = CO_advTitaniumGP_MBColor.k.CO_GREEN Then
                    ' Both branches equal 120 + 60 * (B - R) / (max - min); e.g. (50,200,100)
                    ' gives 120 + 20 = 140.
                    If (CO_BC < CO_RC) = True Then
                        Dim tmp As Decimal = CDec(CO_BC - CO_RC) / CDec(CO_maxval - CO_minval)
                        tmp = 60D * tmp
                        Return Convert.ToUInt16(120D + tmp)
                    Else
                        Dim tmp As Decimal = CDec(CO_RC - CO_BC) / CDec(CO_maxval - CO_minval)
                        tmp = 60D * tmp
                        Return Convert.ToUInt16(120D - tmp)
                    End If
                ElseIf CO_CompMax = CO_advTitaniumGP_MBColor.k.CO_BLUE Then
                    ' Both branches equal 240 + 60 * (R - G) / (max - min); e.g. (0,51,255) gives
                    ' 240 - 12 = 228.
                    If (CO_RC < CO_GC) = True Then
                        Dim tmp As Decimal = CDec(CO_RC - CO_GC) / CDec(CO_maxval - CO_minval)
                        tmp = 60D * tmp
                        Return Convert.ToUInt16(240D + tmp)
                    Else
                        Dim tmp As Decimal = CDec(CO_GC - CO_RC) / CDec(CO_maxval - CO_minval)
                        tmp = 60D * tmp
                        Return Convert.ToUInt16(240D - tmp)
                    End If
                Else
                    Return 0
                End If
            End Function

            ''' <summary>
            ''' Only the stored value changes, clamped to 0 to 100. The RGB fields keep their old
            ''' values until CO_GetColor runs.
            ''' </summary>
            Public Sub CO_SetBrightness(ByVal _vc As Integer)
                CO_VC = _vc
            End Sub
        End Class

    End Namespace

#End If
