Imports System.ComponentModel
Imports Gauge = StripGauge.StripGauge

''' <summary>
''' The gauge is tested on its own, mostly by drawing it to a bitmap and reading pixels at positions
''' worked out from its geometry, and by recording the events its setters raise.
''' </summary>
Public Class StripGaugeTests

    ''' <summary>A gauge of the given size whose face has been built, as a form's Load would.</summary>
    Private Shared Function Make(w As Integer, h As Integer, Optional style As Gauge.StripGaugeStyle = Gauge.StripGaugeStyle.Horizontal) As Gauge
        ' A white back colour lets IsBack tell the background apart from anything the gauge draws.
        Dim g As New Gauge With {.Size = New Size(w, h), .GaugeStyle = style, .BackColor = Color.White}
        ' Refresh builds the face for this size and style. Later property changes in these tests,
        ' including a resize, show up in the next Draw without another Refresh.
        g.Refresh()
        Return g
    End Function

    ''' <summary>
    ''' The caller owns the returned bitmap and must dispose it.
    ''' </summary>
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
                ' Only properties declared on the gauge itself are checked, and only those with a
                ' non-null DefaultValue.
                If d IsNot Nothing AndAlso p.ComponentType Is GetType(Gauge) AndAlso d.Value IsNot Nothing Then
                    ' An enum default may be stored as its underlying number, so it is turned back
                    ' into the enum before comparing, because a boxed number never Equals a boxed
                    ' enum.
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

    Private Shared Function IsBack(c As Color) As Boolean
        ' The comparison is by ARGB because Color equality also compares names, so a drawn white
        ' pixel would not equal Color.White.
        Return c.ToArgb = Color.White.ToArgb
    End Function

    <Fact>
    Public Sub L2_FaceDrawsTicksRedZoneOffsetAndBorderInBothStylesAndSigns()
        ' 200 x 100: the panel runs from x = 20 to 180 (16 pixels a mark), ticks from y = 74 to 90.
        Using g = Make(200, 100)
            g.RedZone = 80
            Using bmp = Draw(g)
                ' Pixel 20 is where the tick at value 0 is drawn. Pixel 28 lies halfway to the
                ' next tick, at 36, so it shows background.
                Assert.Equal(Color.Yellow.ToArgb, bmp.GetPixel(20, 82).ToArgb)
                ' The zone starts at 20 + 80 × 1.6 = 148.
                Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(148, 82).ToArgb)
                Assert.True(IsBack(bmp.GetPixel(28, 82)))
                Assert.Equal(Color.Gray.ToArgb, bmp.GetPixel(1, 50).ToArgb)
            End Using
            g.RangeOffset = 20
            Using bmp = Draw(g)
                ' With an offset of 20, value 80 moves to 20 + (80 − 20) × 1.6 = 116.
                Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(116, 82).ToArgb)
            End Using
            g.RangeOffset = 0
            g.Range = -100
            Using bmp = Draw(g)
                Assert.Equal(Color.Yellow.ToArgb, bmp.GetPixel(20, 82).ToArgb)
                ' A negative range mirrors the scale and puts the zone at or below 80. Value 80
                ' sits at 180 − 80 × 1.6 = 52, so the zone runs from 52 to 180. The tick for value
                ' 90, at 36, lies outside it.
                Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(52, 82).ToArgb)
                Assert.Equal(Color.Yellow.ToArgb, bmp.GetPixel(36, 82).ToArgb)
            End Using
            g.BorderStyle = Gauge.BorderType.None
            g.Size = New Size(400, 100)
            Using bmp = Draw(g)
                ' With no border the corner shows background, and at 400 wide the scale starts 10%
                ' in, at x = 40.
                Assert.True(IsBack(bmp.GetPixel(1, 50)))
                Assert.Equal(Color.Yellow.ToArgb, bmp.GetPixel(40, 82).ToArgb)
            End Using
        End Using
        ' Vertical 100 x 200: ticks across x = 74 to 90, the scale from y = 20 (top) to 180.
        Using g = Make(100, 200, Gauge.StripGaugeStyle.Vertical)
            g.RedZone = 80
            g.BorderStyle = Gauge.BorderType.Thick
            Using bmp = Draw(g)
                ' Vertical with a positive range puts 0 at the bottom, so 80 sits at 180 − 80 ×
                ' 1.6 = 52 and the zone runs from there to the top. The tick for value 70 is at
                ' 68.
                Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(82, 52).ToArgb)
                Assert.Equal(Color.Yellow.ToArgb, bmp.GetPixel(82, 68).ToArgb)
                Assert.Equal(Color.Gray.ToArgb, bmp.GetPixel(2, 100).ToArgb)
            End Using
            g.Range = -100
            Using bmp = Draw(g)
                ' Mirrored: 0 at the top, and the zone is at or below 80.
                Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(82, 52).ToArgb)
                ' Value 20 is at y = 52, inside the zone. The tick for value 90, at y = 164, lies
                ' outside it.
                Assert.Equal(Color.Yellow.ToArgb, bmp.GetPixel(82, 164).ToArgb)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub L2_SubTickSizeZeroDrawsTheMiddleSubTickLonger()
        Using g = Make(200, 100)
            ' Four sub-ticks split the 16 pixel mark gap into four steps of 4 pixels: 24, 28 and
            ' 32, with 28 in the middle.
            g.SubTicks = 4
            Using bmp = Draw(g)
                ' SubTickSize 50: every sub-tick reaches from y = 74 to 82.
                Assert.False(IsBack(bmp.GetPixel(24, 78)))
                Assert.True(IsBack(bmp.GetPixel(28, 85)))
            End Using
            g.SubTickSize = 0
            Using bmp = Draw(g)
                ' The middle one reaches 75% (y = 86), the others 50% (y = 82).
                Assert.False(IsBack(bmp.GetPixel(28, 85)))
                Assert.True(IsBack(bmp.GetPixel(24, 85)))
                Assert.False(IsBack(bmp.GetPixel(24, 78)))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub L2_EachShadingDrawsItsOwnBackgroundInEachStyle()
        For Each style In {Gauge.StripGaugeStyle.Horizontal, Gauge.StripGaugeStyle.Vertical}
            Dim faces As New List(Of String)
            For Each kind As Gauge.ShadingType In [Enum].GetValues(GetType(Gauge.ShadingType))
                Using g = Make(120, 120, style)
                    ' One tick mark, labels at the far edge and a value far below the scale keep
                    ' the scale and pointer out of most sampled pixels.
                    g.TickMarks = 1
                    g.TickTextTop = 100
                    g.Value = -1000
                    g.Shading = kind
                    Using bmp = Draw(g)
                        Dim face As New Text.StringBuilder
                        ' Samples along the middle row, the middle column and the diagonal, and
                        ' joins them into one string per shading that serves as a fingerprint.
                        For Each p In {3, 30, 60, 90, 116}
                            face.Append(bmp.GetPixel(p, 60).ToArgb).Append(bmp.GetPixel(60, p).ToArgb).Append(bmp.GetPixel(p, p).ToArgb)
                        Next
                        faces.Add(face.ToString)
                    End Using
                End Using
            Next
            ' None, then the four linear gradients, then the six path gradients: libgdiplus draws
            ' the path gradients' focus scales alike, so only the groups are told apart here.
            Assert.DoesNotContain(faces(0), faces.Skip(1))
            ' The first six faces must all differ: None, the four linear gradients and the first
            ' path gradient.
            Assert.Equal(6, faces.Take(6).Distinct.Count)
        Next
    End Sub

    ''' <summary>
    ''' Value 25 of 100 on a 200 x 100 gauge (100 x 200 in vertical style): the pointer and a point
    ''' on the scale-start side of it, along the scale; the pointer spans 42 to 66 across it.
    ''' </summary>
    <Theory>
    <InlineData(Gauge.StripGaugeStyle.Horizontal, 100, 60, 40)>
    <InlineData(Gauge.StripGaugeStyle.Horizontal, -100, 140, 160)>
    <InlineData(Gauge.StripGaugeStyle.Vertical, 100, 140, 160)>
    <InlineData(Gauge.StripGaugeStyle.Vertical, -100, 60, 40)>
    Public Sub L3_EachPointerStyleStandsAtTheValue(style As Gauge.StripGaugeStyle, range As Integer, at As Integer, before As Integer)
        ' A solid green picture, so the Bitmap pointer style draws something that is not
        ' background.
        Dim picture As New Bitmap(10, 10)
        Using gr = Graphics.FromImage(picture)
            gr.Clear(Color.Green)
        End Using
        For Each ps As Gauge.PointerStyleType In [Enum].GetValues(GetType(Gauge.PointerStyleType))
            Dim vertical = style = Gauge.StripGaugeStyle.Vertical
            Using g = Make(If(vertical, 100, 200), If(vertical, 200, 100), style)
                g.Range = range
                g.Value = 25
                g.PointerWidth = 6
                g.PointerBitmap = picture
                g.PointerStyle = ps
                Using bmp = Draw(g)
                    ' A position of 56 across the scale lies inside the 42 to 66 span of the
                    ' pointer.
                    Dim pixel = Function(along As Integer) If(vertical, bmp.GetPixel(56, along), bmp.GetPixel(along, 56))
                    Assert.False(IsBack(pixel(at)), ps.ToString)
                    ' The filled styles cover the scale from its start up to the value, so the
                    ' point before the pointer is drawn over. Line and Bitmap draw only at the
                    ' value.
                    Dim filled = ps <> Gauge.PointerStyleType.Line AndAlso ps <> Gauge.PointerStyleType.Bitmap
                    Assert.Equal(filled, Not IsBack(pixel(before)))
                    ' Along 100 is value 50 in every case, since 20 + 50 × 1.6 = 180 − 50 × 1.6 =
                    ' 100. It lies past the pointer and must show background.
                    Assert.True(IsBack(pixel(100)), ps.ToString)
                End Using
            End Using
        Next
    End Sub

    <Fact>
    Public Sub L3_LinePointerAtTheWorkedFigure()
        Using g = Make(200, 100)
            g.Value = 25
            Using bmp = Draw(g)
                ' Value 25 lies at 20 + 25 × 1.6 = 60.
                Assert.Equal(Color.Orange.ToArgb, bmp.GetPixel(60, 50).ToArgb)
                Assert.True(IsBack(bmp.GetPixel(57, 50)))
                Assert.True(IsBack(bmp.GetPixel(60, 40)))
            End Using
        End Using
    End Sub

    ''' <summary>Bounds of what is drawn, with no scale and no pointer.</summary>
    Private Shared Function TextBounds(g As Gauge) As Rectangle
        ' Removes ticks, labels, pointer and border, so only the text remains. TextTop 10 places
        ' it near the top edge.
        g.TickWidth = 0
        g.TickTextTop = 100
        g.PointerWidth = 0
        g.BorderStyle = Gauge.BorderType.None
        g.TextTop = 10
        ' The bounds start inverted and shrink toward the drawn pixels as they are found.
        Dim x0 = g.Width, y0 = g.Height, x1 = 0, y1 = 0
        Using bmp = Draw(g)
            For x = 0 To g.Width - 1
                For y = 0 To g.Height - 1
                    If Not IsBack(bmp.GetPixel(x, y)) Then
                        x0 = Math.Min(x0, x) : y0 = Math.Min(y0, y) : x1 = Math.Max(x1, x) : y1 = Math.Max(y1, y)
                    End If
                Next
            Next
        End Using
        ' The extra 1 makes the right and bottom edges exclusive, so Width and Height count whole
        ' pixels.
        Return Rectangle.FromLTRB(x0, y0, x1 + 1, y1 + 1)
    End Function

    <Fact>
    Public Sub L3_TextShowsTheValueOrTheControlTextTurnedInVerticalStyle()
        Using g = Make(200, 200)
            g.Value = 88
            Dim valueText = TextBounds(g)
            g.Text = "MMMMMMMMMM"
            g.TextValue = False
            Dim controlText = TextBounds(g)
            ' Ten M's of control text must be drawn much wider than the value's two digits.
            Assert.True(controlText.Width > 3 * valueText.Width)
            Assert.InRange(valueText.Top, 20, 25)
            g.GaugeStyle = Gauge.StripGaugeStyle.Vertical
            Dim turned = TextBounds(g)
            ' In vertical style the control text is turned, so it is taller than it is wide. Its
            ' length matches the horizontal width to within 3 pixels.
            Assert.True(turned.Height > 3 * turned.Width)
            Assert.InRange(turned.Height, controlText.Width - 3, controlText.Width + 3)
            g.TextValue = True
            Dim upright = TextBounds(g)
            ' The value text is not turned: it keeps its horizontal size.
            Assert.Equal(valueText.Size, upright.Size)
        End Using
    End Sub

    <Fact>
    Public Sub L4_ValueRaisesItsEventsInOrderAndOneRedZoneEventPerCrossing()
        Using g As New Gauge
            Dim seen As New List(Of String)
            AddHandler g.ControlPropertyChanged, Sub(s, e) seen.Add(e.PropertyName)
            AddHandler g.ValueChanged, Sub(s, e) seen.Add("ValueChanged")
            AddHandler g.RedZoneEnter, Sub(s, e) seen.Add("Enter")
            AddHandler g.RedZoneLeave, Sub(s, e) seen.Add("Leave")
            g.RedZone = 50
            g.Value = 60
            ' Each change raises ControlPropertyChanged before ValueChanged. Setting the red zone
            ' alone raises no Enter while RedZoneMarker is off.
            Assert.Equal({"RedZone", "Value", "ValueChanged"}, seen)
            g.RedZoneMarker = True
            seen.Clear()
            ' Setting 60 again raises nothing. 50 changes the value and enters the zone, 70 stays
            ' inside it, 49 leaves it, 20 stays outside, and the repeated 20 raises nothing.
            For Each v In {60, 50, 70, 49, 20, 20}
                g.Value = v
            Next
            Assert.Equal({"Value", "ValueChanged", "Enter", "Value", "ValueChanged", "Value", "ValueChanged", "Leave", "Value", "ValueChanged"}, seen)
            g.Range = -100
            seen.Clear()
            g.Value = 50
            g.Value = 51
            ' With a negative range the zone is at or below RedZone, so 50 enters and 51 leaves.
            ' Skip(1) drops "Range", which was raised before the Clear.
            Assert.Equal({"Range", "Value", "ValueChanged", "Enter", "Value", "ValueChanged", "Leave"}.Skip(1), seen)
        End Using
    End Sub

    ''' <summary>A new value for each property that raises ControlPropertyChanged.</summary>
    Friend Shared Function NewValues() As Dictionary(Of String, Object)
        ' Each value must differ from the gauge's default, since
        ' L4_EveryPropertyRaisesControlPropertyChangedOnARealChange expects one event per key. The
        ' key order is the order those events are expected in.
        Return New Dictionary(Of String, Object) From {
            {"GaugeStyle", Gauge.StripGaugeStyle.Vertical}, {"RedZone", 5.0F}, {"RedZoneMarker", True},
            {"Range", 50.0F}, {"RangeOffset", 5.0F}, {"PanelSize", New Size(50, 60)}, {"PanelTop", 20},
            {"Shading", Gauge.ShadingType.CenterRoll}, {"BorderStyle", Gauge.BorderType.Thick}, {"TickMarks", 5},
            {"SubTicks", 2}, {"TickWidth", 3}, {"TickStart", 50}, {"TickEnd", 90}, {"SubTickSize", 20},
            {"TickTextFont", New Font("Microsoft Sans Serif", 12)}, {"TickTextTop", 30}, {"TextTop", 50},
            {"TextValue", False}, {"PointerStart", 30}, {"PointerEnd", 60}, {"PointerWidth", 4},
            {"PointerStyle", Gauge.PointerStyleType.Band}, {"PointerEndCap", Drawing2D.LineCap.Round},
            {"PointerCustomEndCap", New Drawing2D.CustomLineCap(Nothing, New Drawing2D.GraphicsPath)},
            {"PointerPattern", Drawing2D.HatchStyle.Cross}, {"PointerColor", Color.Blue}, {"BackColor", Color.Black},
            {"ForeColor", Color.Green}, {"PointerBitmap", New Bitmap(2, 2)}, {"TickColor", Color.Blue},
            {"RedZoneColor", Color.Pink}, {"BackSecondaryColor", Color.Pink}}
    End Function

    <Fact>
    Public Sub L4_EveryPropertyRaisesControlPropertyChangedOnARealChange()
        Dim changes = NewValues()
        Using g = Make(200, 100)
            Dim seen As New List(Of String)
            AddHandler g.ControlPropertyChanged, Sub(s, e) seen.Add(e.PropertyName)
            For Each change In changes
                CallByName(g, change.Key, CallType.Let, change.Value)
            Next
            ' One event per set, named after its property and in insertion order, which a
            ' Dictionary keeps when nothing is removed from it.
            Assert.Equal(changes.Keys, seen)
            seen.Clear()
            For Each change In changes
                ' Writes each property back with its own current value.
                CallByName(g, change.Key, CallType.Let, CallByName(g, change.Key, CallType.Get))
            Next
            ' Only these raise the event again for the same value.
            Assert.Equal({"GaugeStyle", "Shading", "BorderStyle", "PointerBitmap"}, seen)
        End Using
    End Sub

    <Fact>
    Public Sub L5_SettersKeepTheirRules()
        Using g As New Gauge
            g.Range = -50
            ' A range of 0 is ignored and the previous range kept.
            g.Range = 0
            Assert.Equal(-50, g.Range)
            Dim raised = 0
            AddHandler g.ControlPropertyChanged, Sub(s, e) raised += 1
            ' A real range change raises the event exactly once.
            g.Range = 50
            Assert.Equal(1, raised)
            g.PanelTop = 150
            ' PanelTop is capped at 100.
            Assert.Equal(100, g.PanelTop)
            g.TickMarks = 0
            ' At least one tick mark is kept, and negative widths become 0.
            Assert.Equal(1, g.TickMarks)
            g.TickWidth = -3
            g.PointerWidth = -3
            Assert.Equal(0, g.TickWidth)
            Assert.Equal(0, g.PointerWidth)
            g.TickEnd = 90
            g.TickTextTop = 0
            g.TextTop = -5
            ' Both label rows are held at or below TickEnd, so 0 and −5 become 90.
            Assert.Equal(90, g.TickTextTop)
            Assert.Equal(90, g.TextTop)
            g.TickTextTop = 150
            g.TextTop = 100
            ' Both are capped at 100.
            Assert.Equal(100, g.TickTextTop)
            Assert.Equal(100, g.TextTop)
            g.TickTextTop = 20
            g.PointerEnd = 0
            ' With no label measured yet, PointerEnd 0 takes TickTextTop.
            Assert.Equal(20, g.PointerEnd)
        End Using
    End Sub

    <Fact>
    Public Sub L5_SecondPointerColourShiftsEachChannelBy128()
        Using g = Make(200, 100)
            g.Value = 100
            g.PointerStyle = Gauge.PointerStyleType.Pattern
            g.PointerPattern = Drawing2D.HatchStyle.LargeCheckerBoard
            g.PointerColor = Color.FromArgb(10, 200, 250)
            Using bmp = Draw(g)
                Dim colours As New HashSet(Of Integer)
                For x = 30 To 60
                    colours.Add(bmp.GetPixel(x, 54).ToArgb)
                Next
                ' The pattern's second colour adds 128 to each channel modulo 256: 10 + 128 = 138,
                ' 200 + 128 = 328 − 256 = 72, and 250 + 128 = 378 − 256 = 122.
                Assert.Contains(Color.FromArgb(10, 200, 250).ToArgb, colours)
                Assert.Contains(Color.FromArgb(138, 72, 122).ToArgb, colours)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub L5_PointerBitmapAndCustomCapAreTakenAsTheSetterSays()
        Using g = Make(200, 100)
            Dim picture As New Bitmap(4, 4)
            picture.SetPixel(0, 0, Color.FromArgb(255, 0, 255))
            picture.SetPixel(1, 0, Color.Green)
            g.PointerBitmap = picture
            ' The gauge keeps the caller's bitmap object and changes it in place. The magenta
            ' pixel at (0, 0) ends with alpha 0, while the green pixel stays opaque.
            Assert.Same(picture, g.PointerBitmap)
            Assert.Equal(0, picture.GetPixel(0, 0).A)
            Assert.Equal(255, picture.GetPixel(1, 0).A)
            ' The stroke path is a small triangle: from the tip at the origin, 2 pixels back on
            ' each side.
            Dim cap As New Drawing2D.CustomLineCap(Nothing, New Drawing2D.GraphicsPath({New Point(0, 0), New Point(2, -1), New Point(-2, -1)}, {0, 1, 1}))
            ' Clears the cap before choosing Custom, so the custom cap is set while the end cap
            ' style is already Custom.
            g.PointerCustomEndCap = Nothing
            g.PointerEndCap = Drawing2D.LineCap.Custom
            g.PointerCustomEndCap = cap
            ' The gauge stores its own copy, not the caller's object.
            Assert.NotSame(cap, g.PointerCustomEndCap)
            g.PointerCustomEndCap = Nothing
            Assert.Null(g.PointerCustomEndCap)
            cap.Dispose()
            ' Drawing with LineCap.Custom after the cap is cleared and the caller's cap disposed
            ' must not throw.
            Draw(g).Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub L6_ToolboxBitmapIsEmbedded()
        Dim attr = CType(Attribute.GetCustomAttribute(GetType(Gauge), GetType(ToolboxBitmapAttribute)), ToolboxBitmapAttribute)
        ' GetImage loads the image that the attribute names for the gauge type; it must exist and
        ' be 16 x 16.
        Dim img = attr.GetImage(GetType(Gauge))
        Assert.NotNull(img)
        Assert.Equal(New Size(16, 16), img.Size)
    End Sub
End Class
