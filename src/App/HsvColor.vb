' Converts colors between red, green and blue channels and hue, saturation and brightness, keeping
' both forms as whole numbers in fields of one instance. Building from a System.Drawing.Color
' copies the channels and runs ComputeHsv, whose helpers each call FindMaxChannel and
' FindMinChannel to refresh the shared extreme fields before reading them. Building from hue,
' saturation and brightness runs ToColor, which rewrites the channel fields. The setters do not
' keep the two forms in step, so call ToColor after changing hue, saturation or brightness; the
' channel setters never recompute the HSV fields.
Namespace App
Friend Class HsvColor

    ''' <summary>
    ''' Marks which channel FindMaxChannel or FindMinChannel picked, so GetHue knows which 60-degree
    ''' family of formulas applies.
    ''' </summary>
    Enum ColorChannel
        Red2
        Green2
        Blue2
        None2
    End Enum

    Dim alphaValue As UInt32 = 0
    Dim redValue As Integer = 0, greenValue As Integer = 0, blueValue As Integer = 0
    Dim hueValue As Integer = 0, saturationValue As Integer = 0, brightnessValue As Integer = 0
    ''' <summary>
    ''' Scratch results of FindMaxChannel and FindMinChannel, valid only right after those calls and
    ''' shared by GetHue, GetSaturation and GetValue.
    ''' </summary>
    Dim maxChannelValue As Integer = 0, minChannelValue As Integer = 0

    Dim maxChannel As ColorChannel, minChannel As ColorChannel

    Sub New(ByVal sourceColor As System.Drawing.Color)
        redValue = sourceColor.R
        greenValue = sourceColor.G
        blueValue = sourceColor.B
        alphaValue = sourceColor.A
        ComputeHsv()
    End Sub

    Sub New(ByVal alpha As UInt32, ByVal hue As Integer,
ByVal saturation As Integer, ByVal brightness As Integer)
        ' Values are stored as given, without the clamping the Hue, Saturation and Value setters
        ' apply; the ToColor call below is made for its side effect of filling the channel fields,
        ' and its returned color is dropped.
        hueValue = hue
        saturationValue = saturation
        brightnessValue = brightness
        alphaValue = alpha
        Dim resultColor As System.Drawing.Color = ToColor()
    End Sub

    Property Alpha() As UInt32
        Get
            Return alphaValue
        End Get
        Set(ByVal value As UInt32)
            ' Widening to Long lets the cap at 255 be applied and then narrowed back to UInt32,
            ' keeping alpha within the range Color.FromArgb accepts.
            Dim maxValue As Long = 255
            Dim aValue As Long = value
            Dim clampedValue = System.Math.Min(aValue, maxValue)
            alphaValue = CUInt(clampedValue)
        End Set
    End Property

    Property Red() As Integer
        Get
            Return redValue
        End Get
        Set(ByVal value As Integer)
            ' Only the upper end is capped here; ToColor writes the channels through these
            ' setters.
            Dim maxValue As Integer = 255
            redValue = System.Math.Min(value, maxValue)
        End Set
    End Property

    Property Green() As Integer
        Get
            Return greenValue
        End Get
        Set(ByVal value As Integer)
            Dim maxValue As Integer = 255
            greenValue = System.Math.Min(value, maxValue)
        End Set
    End Property

    Property Blue() As Integer
        Get
            Return blueValue
        End Get
        Set(ByVal value As Integer)
            Dim maxValue As Integer = 255
            blueValue = System.Math.Min(value, maxValue)
        End Set
    End Property

    Function ToColor() As System.Drawing.Color
        Dim resultColor As System.Drawing.Color
        Dim hueFraction As Double = CType(hueValue / 100.0F, Double)
        Dim saturationFraction As Double = CType(saturationValue / 100.0F, Double)
        Dim valueFraction As Double = CType(brightnessValue / 100.0F, Double)
        ' With no saturation every channel equals the brightness level; brightness 50 gives
        ' CInt(127.5), which rounds to even 128. This branch keeps alphaValue like the other
        ' branch.
        If saturationValue = 0 Then
            Dim gray As Integer = CInt(255.0 * valueFraction)
            redValue = gray
            greenValue = gray
            blueValue = gray
            resultColor = Drawing.Color.FromArgb(alphaValue, redValue, greenValue, blueValue)
        Else
            ' Lowest channel level, 255 * (1 - s) * v; saturation 75 and brightness 78 give
            ' CInt(49.7) = 50.
            Dim minLevel As Integer = CInt(255.0 * (1.0 - saturationFraction) * valueFraction)
            ' Splits the hue circle into six 60-degree sectors, so hue 130 falls in sector 2. In
            ' each sector one channel sits at the full level, one at minLevel, and the third ramps
            ' between them by Hue Mod 60, rising or falling.
            Dim sector As Single = CSng(System.Math.Floor(hueValue / 60.0F) Mod 6)

            If sector = 0.0F Then
                Red = CInt(255.0 * valueFraction)
                ' Hue 20 gives green CInt(148.9 / 3 + 50) = 100, so the example rebuilds as 199,
                ' 100, 50. Hue 360 falls in this sector with offset 0, as hue 0.
                Green = CInt((255.0 * valueFraction - minLevel) * ((Hue Mod 60) / 60.0F) + minLevel)
                Blue = minLevel
            ElseIf sector = 1.0F Then
                Red = CInt((255.0 * valueFraction - minLevel) * (1.0F - (Hue Mod 60) / 60.0F) + minLevel)
                Green = CInt(255.0 * valueFraction)
                Blue = minLevel
            ElseIf sector = 2.0F Then
                Red = minLevel
                Green = CInt(255.0 * valueFraction)
                Blue = CInt((255.0 * valueFraction - minLevel) * ((Hue Mod 60) / 60.0F) + minLevel)
            ElseIf sector = 3.0F Then
                Red = minLevel
                Green = CInt((255.0 * valueFraction - minLevel) * (1.0F - (Hue Mod 60) / 60.0F) + minLevel)
                Blue = CInt(255.0 * valueFraction)
            ElseIf sector = 4.0F Then
                Red = CInt((255.0 * valueFraction - minLevel) * ((Hue Mod 60) / 60.0F) + minLevel)
                Green = minLevel
                Blue = CInt(255.0 * valueFraction)
            ElseIf sector = 5.0F Then
                Red = CInt(255.0 * valueFraction)
                Green = minLevel
                Blue = CInt((255.0 * valueFraction - minLevel) * (1.0F - (Hue Mod 60) / 60.0F) + minLevel)
            End If
            resultColor = Drawing.Color.FromArgb(alphaValue, redValue, greenValue, blueValue)
        End If
        Return resultColor
    End Function

    Property Hue() As Single
        Get
            Return hueValue
        End Get
        Set(ByVal value As Single)
            ' The hue is stored as whole degrees from 0 through 360 (360 rebuilds as 0). The
            ' second line reads the already capped value back through Hue.
            Dim maxValue As Single = 360.0F
            Dim minValue As Single = 0.0F
            ' CInt rounds, so 359.6 stores as 360, and -5 is first kept by Min and then lifted to
            ' 0 by the next line.
            hueValue = CInt(System.Math.Min(value, maxValue))
            hueValue = CInt(System.Math.Max(Hue, minValue))
        End Set
    End Property

    Property Saturation() As Single
        Get
            Return saturationValue
        End Get
        Set(ByVal value As Single)
            Dim maxValue As Single = 100.0F
            Dim minValue As Single = 0.0F
            ' Same two-step clamp as Hue on a 0 to 100 scale: 120.4 becomes 100 and -3 becomes 0.
            saturationValue = CInt(System.Math.Min(value, maxValue))
            saturationValue = CInt(System.Math.Max(Saturation, minValue))
        End Set
    End Property

    Property Value() As Single
        Get
            Return brightnessValue
        End Get
        Set(ByVal newValue As Single)
            Dim maxValue As Single = 100.0F
            Dim minValue As Single = 0.0F
            ' Brightness uses the same 0 to 100 clamp; ToColor reads it as a fraction of 255.
            brightnessValue = CInt(System.Math.Min(newValue, maxValue))
            brightnessValue = CInt(System.Math.Max(Value, minValue))
        End Set
    End Property

    ''' <summary>
    ''' Example: channels 199, 100, 50 give hue 20, saturation 75 and brightness CType(78.04) = 78,
    ''' rounded to the nearest whole number.
    ''' </summary>
    Private Sub ComputeHsv()
        hueValue = GetHue()
        saturationValue = CType(GetSaturation(), Integer)
        brightnessValue = CType(GetValue(), Integer)
    End Sub

    ''' <summary>
    ''' On ties green wins over red and blue, and red wins over blue. For hue the choice does not
    ''' matter, because neighbouring formulas in GetHue meet at those boundaries: 255, 255, 0 gives
    ''' 60 through either channel.
    ''' </summary>
    Sub FindMaxChannel()
        If redValue > greenValue Then
            If redValue < blueValue Then
                maxChannelValue = blueValue
                maxChannel = ColorChannel.Blue2
            Else
                maxChannelValue = redValue
                maxChannel = ColorChannel.Red2
            End If
        Else
            If greenValue < blueValue Then
                maxChannelValue = blueValue
                maxChannel = ColorChannel.Blue2
            Else
                maxChannelValue = greenValue
                maxChannel = ColorChannel.Green2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ties go the same way as in FindMaxChannel. When all three channels match, min and max are
    ''' the same channel, which GetHue and GetSaturation treat as gray.
    ''' </summary>
    Sub FindMinChannel()
        If redValue < greenValue Then
            If redValue > blueValue Then
                minChannelValue = blueValue
                minChannel = ColorChannel.Blue2
            Else
                minChannelValue = redValue
                minChannel = ColorChannel.Red2
            End If
        Else
            If greenValue > blueValue Then
                minChannelValue = blueValue
                minChannel = ColorChannel.Blue2
            Else
                minChannelValue = greenValue
                minChannel = ColorChannel.Green2
            End If
        End If
    End Sub

    Function GetValue() As Object
        FindMaxChannel()
        ' Brightness as a percent of the largest channel, returned as a boxed Double; ComputeHsv
        ' rounds it.
        Return 100 * maxChannelValue / 255.0
    End Function

    Function GetSaturation() As Object
        FindMaxChannel()
        FindMinChannel()
        If maxChannel = ColorChannel.None2 Then
            Return 0
        End If
        ' Equal extremes cover gray and black, including max 0, so the division below never
        ' divides by zero.
        If maxChannelValue = minChannelValue Then
            Return 0
        End If
        Dim ratio As Double
        ' 50 / 199 leaves 0.251, so saturation becomes 74.87, which Convert.ToUInt16 rounds to 75.
        ratio = CDec(minChannelValue) / CDec(maxChannelValue)
        ratio = 1D - CDec(ratio)
        ratio = CDec(ratio) * 100D
        Return System.Convert.ToUInt16(ratio)
    End Function

    Function GetHue() As UInt16
        FindMaxChannel()
        FindMinChannel()
        ' Each branch adds or subtracts 60 times how far the middle channel lies between min and
        ' max from the anchor of the max channel: 0 or 360 for red, 120 for green and 240 for
        ' blue.
        If maxChannelValue = minChannelValue Then
            Return 0
        ElseIf maxChannel = ColorChannel.Red2 Then
            If Green >= Blue Then
                Dim hueOffset As Decimal
                hueOffset = CDec(Green - Blue) / CDec(maxChannelValue - minChannelValue)
                ' The Decimal result is rounded into UInt16, so 60 * 50 / 149 = 20.13 returns 20.
                Return 60D * hueOffset
            Else
                Dim hueOffset As Decimal
                hueOffset = CDec(Blue - Green) / CDec(maxChannelValue - minChannelValue)
                hueOffset = 60D * hueOffset
                ' Gives values from 300 up to 360; a tiny offset can round to 360, which ToColor
                ' treats like 0.
                Return 360D - hueOffset
            End If
        ElseIf maxChannel = ColorChannel.Green2 Then
            If Blue >= Red Then
                Dim hueOffset As Decimal
                hueOffset = CDec(Blue - Red) / CDec(maxChannelValue - minChannelValue)
                hueOffset = 60D * hueOffset
                Return 120D + hueOffset
            Else
                Dim hueOffset As Decimal
                hueOffset = CDec(Red - Blue) / CDec(maxChannelValue - minChannelValue)
                hueOffset = 60D * hueOffset
                Return 120D - hueOffset
            End If
        ElseIf maxChannel = ColorChannel.Blue2 Then
            If Red >= Green Then
                Dim hueOffset As Decimal
                hueOffset = CDec(Red - Green) / CDec(maxChannelValue - minChannelValue)
                hueOffset = 60D * hueOffset
                ' Covers hues from 240 to 300; the else branch covers 180 to 240.
                Return 240D + hueOffset
            Else
                Dim hueOffset As Decimal
                hueOffset = CDec(Green - Red) / CDec(maxChannelValue - minChannelValue)
                hueOffset = 60D * hueOffset
                Return 240D - hueOffset
            End If
        End If
        Return 0
    End Function

    Sub SetValue(ByVal brightness As Integer)
        ' Goes through the 0 to 100 clamp of Value; the channels stay unchanged until ToColor
        ' runs.
        Value = brightness
    End Sub
End Class
End Namespace
