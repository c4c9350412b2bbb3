Imports System.Drawing

Public Class HsvColorTests
    <Fact>
    Public Sub ColorToHsvAndBackKeepsTheChannels()
        Dim hsv As New App.HsvColor(Color.FromArgb(200, 100, 50))
        Assert.Equal(20.0F, hsv.Hue)
        Assert.Equal(75.0F, hsv.Saturation)
        Dim back As Color = New App.HsvColor(255UI, CInt(hsv.Hue), CInt(hsv.Saturation), 78).ToColor()
        Assert.InRange(CInt(back.R), 197, 201)
        Assert.InRange(CInt(back.G), 97, 103)
        Assert.InRange(CInt(back.B), 48, 52)
    End Sub
End Class
