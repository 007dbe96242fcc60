Imports System.ComponentModel
Imports Gauge = StripGauge.StripGauge

Public Class StripGaugeTests

    ''' <summary>A gauge of the given size whose face has been built, as a form's Load would.</summary>
    Private Shared Function Make(w As Integer, h As Integer, Optional style As Gauge.StripGaugeStyle = Gauge.StripGaugeStyle.Horizontal) As Gauge
        Dim g As New Gauge With {.Size = New Size(w, h), .GaugeStyle = style, .BackColor = Color.White}
        g.Refresh()
        Return g
    End Function

    Private Shared Function Draw(g As Gauge) As Bitmap
        Dim bmp As New Bitmap(g.Width, g.Height)
        g.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
        Return bmp
    End Function

    <Fact>
    Public Sub L1_NewGaugeHoldsItsDefaultsAndDraws()
        Using g As New Gauge
            For Each p As PropertyDescriptor In TypeDescriptor.GetProperties(g)
                Dim d = CType(p.Attributes(GetType(DefaultValueAttribute)), DefaultValueAttribute)
                If d IsNot Nothing AndAlso p.ComponentType Is GetType(Gauge) AndAlso d.Value IsNot Nothing Then
                    Dim expected = If(p.PropertyType.IsEnum, [Enum].ToObject(p.PropertyType, d.Value), d.Value)
                    Assert.True(expected.Equals(p.GetValue(g)), p.Name)
                End If
            Next
            g.Size = New Size(200, 100)
            g.BackColor = Color.White
            g.Refresh()
            Using bmp = Draw(g)
                ' The Line pointer at 10 of 100 stands 20 + 16 pixels in, between 40% and 70% of the panel.
                Assert.Equal(Color.Orange.ToArgb, bmp.GetPixel(36, 50).ToArgb)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub L6_ToolboxBitmapIsEmbedded()
        Dim attr = CType(Attribute.GetCustomAttribute(GetType(Gauge), GetType(ToolboxBitmapAttribute)), ToolboxBitmapAttribute)
        Dim img = attr.GetImage(GetType(Gauge))
        Assert.NotNull(img)
        Assert.Equal(New Size(16, 16), img.Size)
    End Sub
End Class
