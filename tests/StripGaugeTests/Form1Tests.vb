Imports System.Reflection
Imports StripGaugeTest
Imports Gauge = StripGauge.StripGauge

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    ''' <summary>Makes and shows Form1 as the program does, so that Form1_Load runs.</summary>
    Private Shared Function Open() As Form1
        Dim f As New Form1
        f.Show()
        ' Pumps pending window messages so that the shown form has handled its startup messages
        ' before a test reads its controls.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Looks only among the form's own top-level controls; a name not found there gives Nothing,
    ''' and the test then fails on the first member it reads.
    ''' </summary>
    Private Shared Function List(f As Form1, name As String) As ComboBox
        Return CType(f.Controls(name), ComboBox)
    End Function

    <Fact>
    Public Sub P1_StartFillsEveryListAndDrawsBothGauges()
        ' Each test opens its own form inside Using, so the form and both gauges are disposed even
        ' when an assertion fails.
        Using f = Open()
            Assert.Equal("StripGauge Test", f.Text)
            Assert.Equal(Gauge.StripGaugeStyle.Horizontal, f.StripGauge1.GaugeStyle)
            Assert.Equal(Gauge.StripGaugeStyle.Vertical, f.StripGauge2.GaugeStyle)
            ' Each list must hold exactly this many entries. Eleven shadings matches the None,
            ' four linear and six path gradient groups counted in StripGaugeTests.
            Assert.Equal(6, List(f, "lbxPointerStyle").Items.Count)
            Assert.Equal(11, List(f, "lbxShading").Items.Count)
            Assert.Equal(3, List(f, "lbxBorderStyle").Items.Count)
            ' The pointer, shading and border lists start from the saved settings. This is why P12
            ' resets those settings in its Finally block.
            Assert.Equal(StripGaugeTest.My.MySettings.Default.PointerStyle.ToString, List(f, "lbxPointerStyle").Text)
            Assert.Equal(f.StripGauge1.PointerPattern.ToString, List(f, "lbxPatternStyle").Text)
            Assert.Equal("Flat", List(f, "lbxPointerEndCap").Text)
            Assert.Equal(StripGaugeTest.My.MySettings.Default.Shading.ToString, List(f, "lbxShading").Text)
            Assert.Equal(StripGaugeTest.My.MySettings.Default.BorderStyle.ToString, List(f, "lbxBorderStyle").Text)
            Assert.Equal(100, f.StripGauge1.Range)
            Assert.Equal(Color.MediumBlue.ToArgb, f.StripGauge1.TickColor.ToArgb)
            ' The tick colour button shows the current colour as its flat border, so the form must
            ' set the border as well as the gauge.
            Assert.Equal(Color.MediumBlue.ToArgb, f.cmdTickColor.FlatAppearance.BorderColor.ToArgb)
            Assert.Equal("10", f.Controls("TxtValue").Text)
            Assert.Equal(f.StripGauge1.Font, f.StripGauge2.Font)
            ' DrawToBitmap renders the gauge off screen at its own size, so pixel positions are in
            ' the gauge's coordinates.
            Using bmp As New Bitmap(f.StripGauge1.Width, f.StripGauge1.Height)
                f.StripGauge1.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                ' The tick at 0 stands 10% of the width in, on the tick row.
                Assert.Equal(Color.MediumBlue.ToArgb, bmp.GetPixel(CInt(f.StripGauge1.Width * 0.1), 76).ToArgb)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Walks the tree depth first and yields each control before its children, so buttons and lists
    ''' nested in a dialog's panels are found too.
    ''' </summary>
    Private Shared Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each grandchild In AllControls(child)
                Yield grandchild
            Next
        Next
    End Function

    ''' <summary>Works a track bar as a user drags it: the value, then the Scroll event.</summary>
    Private Shared Sub Drag(f As Form1, name As String, value As Integer)
        Dim bar = CType(f.Controls(name), TrackBar)
        bar.Value = value
        ' Setting Value in code does not raise Scroll, so the protected OnScroll is invoked by
        ' reflection after the value is set, in the same order as a real drag.
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {EventArgs.Empty})
    End Sub

    Private Shared Sub Press(dialog As Form, text As String)
        ' Matches the button caption exactly; First throws when the dialog has no such button.
        AllControls(dialog).OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks the button and answers each modal dialog that it opens, in turn, as a user would.
    ''' </summary>
    Private Shared Sub Answer(button As Control, ParamArray answers() As Action(Of Form))
        ' Holds the dialogs already answered, so one that is still closing on a later tick is not
        ' answered twice.
        Dim answered As New List(Of Form)
        ' The click below blocks until its modal dialogs close. Their message loop still runs this
        ' form timer, which lets the tick handler find and answer each dialog from inside that
        ' loop.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(d) d.Modal AndAlso Not answered.Contains(d))
                                   If dialog IsNot Nothing AndAlso answered.Count < answers.Length Then
                                       answered.Add(dialog)
                                       ' After the Add, Count - 1 is the index of this dialog, so
                                       ' the nth dialog gets the nth answer. In P6 the file dialog
                                       ' comes first and the error box second.
                                       answers(answered.Count - 1)(dialog)
                                   End If
                               End Sub
        timer.Start()
        ' PerformClick returns only once every dialog the click opened has been closed.
        CType(button, Button).PerformClick()
        timer.Dispose()
        ' Fails if fewer dialogs opened than answers were given.
        Assert.Equal(answers.Length, answered.Count)
    End Sub

    ''' <summary>Clicks the colour dialog's sixth basic colour and returns it.</summary>
    Private Shared Function PickColour(dialog As Form) As Color
        ' The index (5) is zero based and selects the sixth swatch of that type in tree order.
        Dim swatch = AllControls(dialog).Where(Function(c) c.GetType.Name = "SmallColorControl")(5)
        ' OnClick is protected, so it is invoked by reflection to select the swatch as a mouse
        ' click would.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(swatch, {EventArgs.Empty})
        ' Reads the swatch's private colour field so the test knows which colour the dialog will
        ' return.
        Return CType(swatch.GetType.GetField("internalcolor", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(swatch), Color)
    End Function

    ''' <summary>Picks 12 in the font dialog's size list and presses OK.</summary>
    Private Shared Sub PickSize12(dialog As Form)
        ' The size list is taken to be the first list box in the dialog that offers "12".
        Dim sizes = AllControls(dialog).OfType(Of ListBox).First(Function(l) l.Items.Contains("12"))
        sizes.SelectedItem = "12"
        Press(dialog, "OK")
    End Sub

    <Fact>
    Public Sub P2_ValueTrackBarMovesThePointer()
        Using f = Open()
            Drag(f, "trackBarValue", 60)
            Assert.Equal(60, f.StripGauge1.Value)
            Assert.Equal("60", f.Controls("TxtValue").Text)
        End Using
    End Sub

    <Fact>
    Public Sub P3_ScaleControlsSetTheScale()
        Using f = Open()
            ' A range of 0 is refused by the gauge (see L5_SettersKeepTheirRules), so Range stays
            ' 100 while the text box still shows the bar's 0.
            Drag(f, "TrackBarRange", 0)
            Assert.Equal(100, f.StripGauge1.Range)
            Assert.Equal("0", f.Controls("txtRange").Text)
            ' A negative range is accepted and mirrors the scale.
            Drag(f, "TrackBarRange", -50)
            Assert.Equal(-50, f.StripGauge1.Range)
            Drag(f, "TrackBarRangeOffset", 30)
            Assert.Equal(30, f.StripGauge1.RangeOffset)
            ' Each box is named "nud" plus a gauge property. CallByName reads the property of that
            ' name, so one loop checks every pair.
            For Each box In {"TickMarks", "SubTicks", "SubTickSize", "TickStart", "TickEnd", "TickWidth", "TickTextTop"}
                CType(f.Controls("nud" & box), NumericUpDown).Value = 7
                Assert.Equal(7, CallByName(f.StripGauge1, box, CallType.Get))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub P4_ZoneWarningTakesTheRedZoneColourWhileTheValueIsInTheZone()
        Using f = Open()
            Drag(f, "TrackBarRedZone", 50)
            Assert.Equal(50, f.StripGauge1.RedZone)
            Assert.Equal("50", f.Controls("txtRedZone").Text)
            f.chkRedZoneMarker.Checked = True
            Assert.True(f.StripGauge1.RedZoneMarker)
            Drag(f, "trackBarValue", 60)
            ' A value of 60 lies in the zone at or above 50, so the marker check box turns red. At
            ' 40 it goes back to the system colour.
            Assert.Equal(Color.Red, f.chkRedZoneMarker.BackColor)
            Drag(f, "trackBarValue", 40)
            Assert.Equal(SystemColors.Control, f.chkRedZoneMarker.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub P5_GeometryBoxesMoveAndSizeThePanelAndPointer()
        Using f = Open()
            f.nudPanelWidth.Value = 60
            f.nudPanelHeight.Value = 50
            ' Width and height are two boxes that both feed the single PanelSize property.
            Assert.Equal(New Size(60, 50), f.StripGauge1.PanelSize)
            For Each box In {"PanelTop", "PointerStart", "PointerEnd", "PointerWidth"}
                CType(f.Controls("nud" & box), NumericUpDown).Value = 9
                Assert.Equal(9, CallByName(f.StripGauge1, box, CallType.Get))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub P6_PointerListsAndImage()
        Using f = Open()
            List(f, "lbxPointerStyle").SelectedItem = "Band"
            Assert.Equal(Gauge.PointerStyleType.Band, f.StripGauge1.PointerStyle)
            List(f, "lbxPatternStyle").SelectedItem = "DiagonalCross"
            Assert.Equal(Drawing2D.HatchStyle.DiagonalCross, f.StripGauge1.PointerPattern)
            ' Picking a custom end cap also switches the pointer to the Line style and gives it a
            ' cap object, as the next two asserts show.
            List(f, "lbxPointerEndCap").SelectedItem = "Custom"
            Assert.Equal(Drawing2D.LineCap.Custom, f.StripGauge1.PointerEndCap)
            Assert.Equal(Gauge.PointerStyleType.Line, f.StripGauge1.PointerStyle)
            Assert.NotNull(f.StripGauge1.PointerCustomEndCap)

            ' GetTempFileName creates an empty file; the ".png" suffix makes a second, separate
            ' path that the bitmap is saved to.
            Dim picture = IO.Path.GetTempFileName() & ".png"
            Using bmp As New Bitmap(7, 5)
                bmp.Save(picture, Imaging.ImageFormat.Png)
            End Using
            ' Goes first to the folder where the dialog opens on a new machine: it opens on the folder
            ' it last showed, and where that is gone, on a Desktop that need not exist.
            Dim openFile = Sub(dialog As Form)
                               ' Types the current folder first and presses Open to move the
                               ' dialog there, then types the picture's path and opens it.
                               For Each entry In {Environment.CurrentDirectory, picture}
                                   AllControls(dialog).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = entry
                                   Press(dialog, "Open")
                               Next
                           End Sub
            Answer(f.cmdPointerImage, openFile)
            Assert.Equal(New Size(7, 5), f.StripGauge1.PointerBitmap.Size)
            ' Overwrites the picture with text, so the next load fails. The second answer then
            ' handles the error box that follows the file dialog.
            IO.File.WriteAllText(picture, "no picture")
            Dim message = ""
            Answer(f.cmdPointerImage, openFile, Sub(dialog)
                                                   ' Reads the box's text from a private field, because
                                                   ' the message is not shown on a button.
                                                   message = CStr(dialog.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                                                   Press(dialog, "OK")
                                               End Sub)
            Assert.StartsWith("Error loading custom bitmap image.", message)
            ' After the failed load the gauge still holds the earlier 7 x 5 picture.
            Assert.Equal(New Size(7, 5), f.StripGauge1.PointerBitmap.Size)
        End Using
    End Sub

    <Fact>
    Public Sub P7_ColourButtonsSetTheGaugeAndTheSwatchAndCancelKeepsThem()
        Using f = Open()
            ' Each entry is a button name and the gauge colour property it edits, separated by one
            ' space.
            For Each pair In {"cmdForecolor ForeColor", "cmdBackSecondaryColor BackSecondaryColor", "cmdRedzone RedZoneColor",
                              "cmdPointerColor PointerColor", "cmdTickColor TickColor", "cmdBackColor BackColor"}
                Dim button = CType(f.Controls(pair.Split(" "c)(0)), Button), prop = pair.Split(" "c)(1)
                Dim before = CType(CallByName(f.StripGauge1, prop, CallType.Get), Color)
                Dim chosen As Color
                ' Cancel after picking a swatch must leave the gauge's colour unchanged.
                Answer(button, Sub(dialog)
                                   PickColour(dialog)
                                   Press(dialog, "Cancel")
                               End Sub)
                Assert.Equal(before, CallByName(f.StripGauge1, prop, CallType.Get))
                Answer(button, Sub(dialog)
                                   chosen = PickColour(dialog)
                                   Press(dialog, "OK")
                               End Sub)
                ' The sixth swatch must differ from the current colour; otherwise the next two
                ' asserts could pass without any change.
                Assert.NotEqual(before.ToArgb, chosen.ToArgb)
                Assert.Equal(chosen.ToArgb, CType(CallByName(f.StripGauge1, prop, CallType.Get), Color).ToArgb)
                Assert.Equal(chosen.ToArgb, button.FlatAppearance.BorderColor.ToArgb)
            Next
            Dim transparent = CType(f.Controls("chkTransparent"), CheckBox)
            transparent.Checked = True
            ' Checking transparent halves the pointer's alpha to 128.
            Assert.Equal(128, f.StripGauge1.PointerColor.A)
            Answer(f.cmdPointerColor, Sub(dialog)
                                          PickColour(dialog)
                                          Press(dialog, "OK")
                                      End Sub)
            ' A colour picked while transparent is on keeps alpha 128 on the gauge, while the
            ' button's border shows it fully opaque.
            Assert.Equal(128, f.StripGauge1.PointerColor.A)
            Assert.Equal(255, f.cmdPointerColor.FlatAppearance.BorderColor.A)
            transparent.Checked = False
            ' Unchecking restores full alpha.
            Assert.Equal(255, f.StripGauge1.PointerColor.A)
        End Using
    End Sub

    <Fact>
    Public Sub P8_BackgroundLists()
        Using f = Open()
            List(f, "lbxShading").SelectedItem = "VerticalRoll"
            List(f, "lbxBorderStyle").SelectedItem = "Thick"
            Assert.Equal(Gauge.ShadingType.VerticalRoll, f.StripGauge1.Shading)
            Assert.Equal(Gauge.BorderType.Thick, f.StripGauge1.BorderStyle)
        End Using
    End Sub

    <Fact>
    Public Sub P9_TextControlsAndFontDialogs()
        Using f = Open()
            ' The form copies the caption to both gauges.
            f.txtCtrlText.Text = "Boiler"
            Assert.Equal("Boiler", f.StripGauge1.Text)
            Assert.Equal("Boiler", f.StripGauge2.Text)
            CType(f.Controls("chkTextValue"), CheckBox).Checked = False
            Assert.False(f.StripGauge1.TextValue)
            f.nudTextTop.Value = 45
            Assert.Equal(45, f.StripGauge1.TextTop)
            ' cmdFont is reached through Controls by name. Answer casts it to Button.
            Answer(f.Controls("cmdFont"), AddressOf PickSize12)
            Assert.Equal(12, f.StripGauge1.Font.SizeInPoints)
            Assert.Equal(12, f.StripGauge2.Font.SizeInPoints)
            Answer(f.cmdTickFont, AddressOf PickSize12)
            ' Only StripGauge1's tick font is checked here; P10 covers the copy to StripGauge2.
            Assert.Equal(12, f.StripGauge1.TickTextFont.SizeInPoints)
        End Using
    End Sub

    <Fact>
    Public Sub P10_EveryChangeButGaugeStyleReachesStripGauge2()
        Using f = Open()
            ' These are the same values StripGaugeTests uses, one for each property that raises
            ' ControlPropertyChanged, so every such change is set on StripGauge1.
            Dim values = StripGaugeTests.NewValues()
            For Each change In values
                CallByName(f.StripGauge1, change.Key, CallType.Let, change.Value)
            Next
            ' GaugeStyle is left out because StripGauge2 stays vertical. PointerCustomEndCap is
            ' left out because the gauge hands back a copy, so the two gauges never hold the same
            ' object (see L5_PointerBitmapAndCustomCapAreTakenAsTheSetterSays).
            For Each change In values.Where(Function(c) c.Key <> "GaugeStyle" AndAlso c.Key <> "PointerCustomEndCap")
                Assert.Equal(CallByName(f.StripGauge1, change.Key, CallType.Get), CallByName(f.StripGauge2, change.Key, CallType.Get))
            Next
            Assert.NotNull(f.StripGauge2.PointerCustomEndCap)
            f.StripGauge1.GaugeStyle = Gauge.StripGaugeStyle.Horizontal
            ' Setting StripGauge1 back to horizontal does not move StripGauge2 off vertical.
            Assert.Equal(Gauge.StripGaugeStyle.Vertical, f.StripGauge2.GaugeStyle)
        End Using
    End Sub

    <Fact>
    Public Sub P11_RefreshRedrawsBothGauges()
        Using f = Open()
            ' Each Refresh rebuilds the face and sets a new Region.
            Dim regions = {f.StripGauge1.Region, f.StripGauge2.Region}
            f.cmdRefresh.PerformClick()
            Assert.NotSame(regions(0), f.StripGauge1.Region)
            Assert.NotSame(regions(1), f.StripGauge2.Region)
        End Using
    End Sub

    <Fact>
    Public Sub P12_PicksInTheListsAreSavedOnClosingAndReadAtTheNextStart()
        Dim settings = StripGaugeTest.My.MySettings.Default
        Dim picks = {"lbxBorderStyle Thick", "lbxShading CenterRoll", "lbxPointerStyle Band", "lbxPatternStyle DiagonalCross"}
        ' Reload rereads the stored values, so the check sees what was saved on closing and not
        ' the values held in memory.
        Dim check = Sub()
                        settings.Reload()
                        Assert.Equal(Gauge.BorderType.Thick, settings.BorderStyle)
                        Assert.Equal(Gauge.ShadingType.CenterRoll, settings.Shading)
                        Assert.Equal(Gauge.PointerStyleType.Band, settings.PointerStyle)
                        Assert.Equal(Drawing2D.HatchStyle.DiagonalCross, settings.PointerPattern)
                    End Sub
        Try
            Using f = Open()
                For Each pick In picks
                    List(f, pick.Split(" "c)(0)).SelectedItem = pick.Split(" "c)(1)
                Next
                ' Closing the form runs its closing code, which is expected to save the four
                ' picks.
                f.Close()
            End Using
            check()
            ' A second start must read the picks back into both the gauge and the lists.
            Using f = Open()
                Assert.Equal(Gauge.BorderType.Thick, f.StripGauge1.BorderStyle)
                For Each pick In picks
                    Assert.Equal(pick.Split(" "c)(1), List(f, pick.Split(" "c)(0)).Text)
                Next
                f.Close()
            End Using
            check()
        Finally
            ' Reset puts the default settings back, so other tests that open the form start from
            ' the defaults.
            settings.Reset()
        End Try
    End Sub
End Class
