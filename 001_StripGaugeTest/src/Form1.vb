''' <summary>
''' A test form that edits StripGauge1 through numeric up-downs, track bars, check boxes, colour
''' buttons and list boxes, and shows StripGauge2 beside it as a mirror. On load the form copies
''' every gauge property into the editors and fills each list box with the names of an enum, then
''' selects the name matching the gauge. Each editor's change handler writes its value back to
''' StripGauge1. The gauge's ControlPropertyChanged event then copies the changed property by name
''' onto StripGauge2, except style values, so both gauges stay in step without each handler setting
''' both. On closing, the gauge's data bindings are written out and My.Settings is saved.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Assigning Value raises ValueChanged, so each handler below runs once here and writes the
        ' same value straight back to the gauge. A NumericUpDown throws if the gauge value lies
        ' outside its Minimum to Maximum range, so those designer ranges must cover the gauge's
        ' stored values.
        nudPanelHeight.Value = StripGauge1.PanelSize.Height
        nudPanelWidth.Value = StripGauge1.PanelSize.Width
        nudPanelTop.Value = StripGauge1.PanelTop
        cmdBackSecondaryColor.FlatAppearance.BorderColor = StripGauge1.BackSecondaryColor
        nudPointerStart.Value = StripGauge1.PointerStart
        nudPointerEnd.Value = StripGauge1.PointerEnd
        nudPointerWidth.Value = StripGauge1.PointerWidth
        cmdPointerColor.FlatAppearance.BorderColor = StripGauge1.PointerColor
        nudTickMarks.Value = StripGauge1.TickMarks
        nudTickStart.Value = StripGauge1.TickStart
        nudTickEnd.Value = StripGauge1.TickEnd
        nudTickWidth.Value = StripGauge1.TickWidth
        nudTickTextTop.Value = StripGauge1.TickTextTop
        nudTextTop.Value = StripGauge1.TextTop
        nudSubTicks.Value = StripGauge1.SubTicks
        nudSubTickSize.Value = StripGauge1.SubTickSize
        cmdTickColor.FlatAppearance.BorderColor = StripGauge1.TickColor
        ' Setting a TrackBar's Value in code raises ValueChanged, which fills the matching text
        ' box, but not Scroll. The gauge is therefore not written back here.
        TrackBarRange.Value = StripGauge1.Range
        TrackBarRangeOffset.Value = StripGauge1.RangeOffset
        TrackBarRedZone.Value = StripGauge1.RedZone
        ' Changing CheckState raises CheckedChanged only when the state actually changes, and its
        ' handler then writes the same flag back to the gauge.
        If StripGauge1.RedZoneMarker Then
            chkRedZoneMarker.CheckState = CheckState.Checked
        Else
            chkRedZoneMarker.CheckState = CheckState.Unchecked
        End If
        cmdRedzone.FlatAppearance.BorderColor = StripGauge1.RedZoneColor
        trackBarValue.Value = StripGauge1.Value
        cmdForecolor.FlatAppearance.BorderColor = StripGauge1.ForeColor
        cmdBackColor.FlatAppearance.BorderColor = StripGauge1.BackColor
        txtCtrlText.Text = StripGauge1.Text
        If StripGauge1.TextValue Then
            chkTextValue.CheckState = CheckState.Checked
        Else
            chkTextValue.CheckState = CheckState.Unchecked
        End If
        ' Load Pointer Style
        For Each optype As Integer In [Enum].GetValues(GetType(StripGauge.StripGauge.PointerStyleType))
            ' Each value from GetValues is turned back into the enum type, so the list holds its
            ' name rather than its number. If an enum has aliases sharing one value, ToString can
            ' give the same name more than once.
            Dim ptrstyletype As StripGauge.StripGauge.PointerStyleType = optype
            lbxPointerStyle.Items.Add(ptrstyletype.ToString)
        Next
        ' The names are matched as strings against the gauge's current value. There is no Exit
        ' For, so the last match wins. Setting SelectedIndex raises SelectedIndexChanged, which
        ' writes the same enum back to the gauge.
        For i As Integer = 0 To lbxPointerStyle.Items.Count - 1
            If lbxPointerStyle.Items(i) = StripGauge1.PointerStyle.ToString Then
                lbxPointerStyle.SelectedIndex = i
            End If
        Next
        ' If no name matched, the first entry is selected. Its handler then pushes that first enum
        ' value onto the gauge.
        If lbxPointerStyle.SelectedIndex = -1 Then lbxPointerStyle.SelectedIndex = 0
        ' Load Pattern Style
        For Each optype As Integer In [Enum].GetValues(GetType(Drawing2D.HatchStyle))
            Dim ptrpatterntype As Drawing2D.HatchStyle = optype
            lbxPatternStyle.Items.Add(ptrpatterntype.ToString)
        Next
        For i As Integer = 0 To lbxPatternStyle.Items.Count - 1
            If lbxPatternStyle.Items(i) = StripGauge1.PointerPattern.ToString Then
                lbxPatternStyle.SelectedIndex = i
            End If
        Next
        If lbxPatternStyle.SelectedIndex = -1 Then lbxPatternStyle.SelectedIndex = 0
        ' Load Pointer End Cap
        For Each optype As Integer In [Enum].GetValues(GetType(Drawing2D.LineCap))
            Dim ptrlinecap As Drawing2D.LineCap = optype
            lbxPointerEndCap.Items.Add(ptrlinecap.ToString)
        Next
        For i As Integer = 0 To lbxPointerEndCap.Items.Count - 1
            ' This list is filled after the pointer style list. If the gauge's end cap is Custom,
            ' the selection handler switches PointerStyle to Line after the pointer style list has
            ' already been selected.
            If lbxPointerEndCap.Items(i) = StripGauge1.PointerEndCap.ToString Then
                lbxPointerEndCap.SelectedIndex = i
            End If
        Next
        If lbxPointerEndCap.SelectedIndex = -1 Then lbxPointerEndCap.SelectedIndex = 0
        ' Load Shading
        For Each optype As Integer In [Enum].GetValues(GetType(StripGauge.StripGauge.ShadingType))
            Dim shadingtype As StripGauge.StripGauge.ShadingType = optype
            lbxShading.Items.Add(shadingtype.ToString)
        Next
        For i As Integer = 0 To lbxShading.Items.Count - 1
            If lbxShading.Items(i) = StripGauge1.Shading.ToString Then
                lbxShading.SelectedIndex = i
            End If
        Next
        If lbxShading.SelectedIndex = -1 Then lbxShading.SelectedIndex = 0
        ' Load BorderType
        For Each optype As Integer In [Enum].GetValues(GetType(StripGauge.StripGauge.BorderType))
            Dim bordertype As StripGauge.StripGauge.BorderType = optype
            lbxBorderStyle.Items.Add(bordertype.ToString)
        Next
        For i As Integer = 0 To lbxBorderStyle.Items.Count - 1
            If lbxBorderStyle.Items(i) = StripGauge1.BorderStyle.ToString Then
                lbxBorderStyle.SelectedIndex = i
            End If
        Next
        If lbxBorderStyle.SelectedIndex = -1 Then lbxBorderStyle.SelectedIndex = 0
        ' redraw
        StripGauge1.Refresh()
        StripGauge2.Font = StripGauge1.Font
        StripGauge2.Refresh()

    End Sub

    ''' <summary>
    ''' Binding.WriteValue pushes each bound gauge property to its data source. Any settings bound
    ''' to the gauge therefore hold the edited values before My.Settings.Save persists them.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        For Each gaugeBinding As Binding In StripGauge1.DataBindings
            gaugeBinding.WriteValue()
        Next
        My.Settings.Save()

    End Sub

    Private Sub StripGauge1_ControlPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles StripGauge1.ControlPropertyChanged
        ' Late-bound mirror: the property named in the event is read from StripGauge1 and set
        ' under the same name on StripGauge2. Every name the gauge reports must therefore be
        ' readable and writable on both controls. For example, a PointerWidth change gives an
        ' Int32 whose type name is "System.Int32", so it is copied.
        Dim prop As Object = CallByName(StripGauge1, e.PropertyName, CallType.Get)
        ' Values whose type name ends in GaugeStyle are not copied, so each gauge keeps its own
        ' style (Horizontal for StripGauge1, Vertical for StripGauge2).
        If Not prop.GetType.ToString.EndsWith("GaugeStyle") Then
            CallByName(StripGauge2, e.PropertyName, CallType.Set, prop)
        End If
    End Sub

    Private Sub nudPanelWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPanelWidth.ValueChanged
        ' Size is a structure, so one dimension is changed by building a new Size that keeps the
        ' other. Convert.ToInt32 on a Decimal rounds halves to even, so 2.5 becomes 2 and 3.5
        ' becomes 4.
        StripGauge1.PanelSize = New Size(Convert.ToInt32(nudPanelWidth.Value), StripGauge1.PanelSize.Height)
    End Sub

    Private Sub nudPanelHeight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPanelHeight.ValueChanged
        StripGauge1.PanelSize = New Size(StripGauge1.PanelSize.Width, Convert.ToInt32(nudPanelHeight.Value))
    End Sub

    Private Sub nudPanelTop_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPanelTop.ValueChanged
        StripGauge1.PanelTop = Convert.ToInt32(nudPanelTop.Value)
    End Sub

    Private Sub nudPointerEnd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPointerEnd.ValueChanged
        StripGauge1.PointerEnd = Convert.ToInt32(nudPointerEnd.Value)
    End Sub

    Private Sub nudPointerStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPointerStart.ValueChanged
        StripGauge1.PointerStart = Convert.ToInt32(nudPointerStart.Value)
    End Sub

    Private Sub nudPointerWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPointerWidth.ValueChanged
        StripGauge1.PointerWidth = Convert.ToInt32(nudPointerWidth.Value)
    End Sub

    ''' <summary>
    ''' A track bar value of 0 is never passed to Range, so the gauge keeps its previous range. The
    ''' text box, fed by ValueChanged, still shows 0.
    ''' </summary>
    Private Sub TrackBarRange_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarRange.Scroll
        If TrackBarRange.Value <> 0 Then
            StripGauge1.Range = TrackBarRange.Value
        End If
    End Sub

    ''' <summary>
    ''' ValueChanged fires on both user and programmatic changes, so the text box tracks the bar
    ''' even during Form1_Load.
    ''' </summary>
    Private Sub trackBarRange_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarRange.ValueChanged
        txtRange.Text = TrackBarRange.Value.ToString
    End Sub

    Private Sub TrackBarRangeOffset_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarRangeOffset.Scroll
        ' Like the other Scroll handlers, this only runs on user movement of the bar.
        StripGauge1.RangeOffset = TrackBarRangeOffset.Value
    End Sub

    Private Sub trackBarRangeOffset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarRangeOffset.ValueChanged
        txtRangeOffset.Text = TrackBarRangeOffset.Value.ToString
    End Sub

    Private Sub TrackBarRedZone_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarRedZone.Scroll
        ' The text box is also set by trackBarRedZone_ValueChanged, so this second assignment only
        ' repeats it.
        StripGauge1.RedZone = TrackBarRedZone.Value
        txtRedZone.Text = TrackBarRedZone.Value.ToString
    End Sub

    Private Sub trackBarRedZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarRedZone.ValueChanged
        txtRedZone.Text = TrackBarRedZone.Value.ToString
    End Sub

    Private Sub chkRedZoneMarker_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRedZoneMarker.CheckedChanged
        ' Mirrors the check box onto RedZoneMarker. Because StripGauge1_RedZoneEnter and
        ' RedZoneLeave recolour this same check box, it also serves as the red zone indicator.
        If chkRedZoneMarker.Checked Then
            StripGauge1.RedZoneMarker = True
        Else
            StripGauge1.RedZoneMarker = False
        End If
    End Sub

    Private Sub nudSubTicks_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSubTicks.ValueChanged
        StripGauge1.SubTicks = Convert.ToInt32(nudSubTicks.Value)
    End Sub

    Private Sub nudSubTickSize_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudSubTickSize.ValueChanged
        StripGauge1.SubTickSize = Convert.ToInt32(nudSubTickSize.Value)
    End Sub

    Private Sub nudTickStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTickStart.ValueChanged
        StripGauge1.TickStart = Convert.ToInt32(nudTickStart.Value)
    End Sub

    Private Sub nudTickEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTickEnd.ValueChanged
        StripGauge1.TickEnd = Convert.ToInt32(nudTickEnd.Value)
    End Sub

    Private Sub nudTickWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTickWidth.ValueChanged
        StripGauge1.TickWidth = Convert.ToInt32(nudTickWidth.Value)
    End Sub

    Private Sub nudTickMarks_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTickMarks.ValueChanged
        StripGauge1.TickMarks = Convert.ToInt32(nudTickMarks.Value)
    End Sub

    Private Sub nudTickTextTop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTickTextTop.ValueChanged
        StripGauge1.TickTextTop = Convert.ToInt32(nudTickTextTop.Value)
    End Sub

    Private Sub nudTextTop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTextTop.ValueChanged
        StripGauge1.TextTop = Convert.ToInt32(nudTextTop.Value)
    End Sub

    Private Sub TrackBarValue_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trackBarValue.Scroll
        ' Only user scrolling moves the gauge's Value. Setting trackBarValue.Value in code updates
        ' TxtValue but leaves the gauge alone.
        StripGauge1.Value = trackBarValue.Value
    End Sub

    Private Sub trackBarValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBarValue.ValueChanged
        TxtValue.Text = trackBarValue.Value.ToString
    End Sub

    Private Sub cmdForecolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForecolor.Click
        ' Every colour button follows the same pattern. The dialog is seeded with the gauge's
        ' current colour, Cancel leaves everything unchanged, and the button's flat border shows
        ' the chosen colour.
        Dim cdg As New ColorDialog
        cdg.Color = StripGauge1.ForeColor
        If cdg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        StripGauge1.ForeColor = cdg.Color
        cmdForecolor.FlatAppearance.BorderColor = cdg.Color
    End Sub

    Private Sub cmdBackSecondaryColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBackSecondaryColor.Click
        Dim cdg As New ColorDialog
        cdg.Color = StripGauge1.BackSecondaryColor
        If cdg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        StripGauge1.BackSecondaryColor = cdg.Color
        cmdBackSecondaryColor.FlatAppearance.BorderColor = cdg.Color
    End Sub

    Private Sub cmdRedzone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRedzone.Click
        Dim cdg As New ColorDialog
        cdg.Color = StripGauge1.RedZoneColor
        If cdg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        StripGauge1.RedZoneColor = cdg.Color
        cmdRedzone.FlatAppearance.BorderColor = cdg.Color
    End Sub

    Private Sub cmdPointerColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPointerColor.Click
        Dim cdg As New ColorDialog
        cdg.Color = StripGauge1.PointerColor
        If cdg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        If chkTransparent.Checked Then
            ' With Transparent checked, the chosen RGB gets alpha 128. For example, picking (255,
            ' 0, 0) stores ARGB (128, 255, 0, 0), while the button border keeps the opaque dialog
            ' colour.
            StripGauge1.PointerColor = Color.FromArgb(128, cdg.Color.R, cdg.Color.G, cdg.Color.B)
        Else
            StripGauge1.PointerColor = cdg.Color
        End If
        cmdPointerColor.FlatAppearance.BorderColor = cdg.Color
    End Sub

    Private Sub cmdTickColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTickColor.Click
        Dim cdg As New ColorDialog
        cdg.Color = StripGauge1.TickColor
        If cdg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        StripGauge1.TickColor = cdg.Color
        cmdTickColor.FlatAppearance.BorderColor = cdg.Color
    End Sub

    Private Sub cmdBackColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBackColor.Click
        Dim cdg As New ColorDialog
        cdg.Color = StripGauge1.BackColor
        If cdg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        StripGauge1.BackColor = cdg.Color
        cmdBackColor.FlatAppearance.BorderColor = cdg.Color
    End Sub

    Private Sub lbxPointerEndCap_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxPointerEndCap.SelectedIndexChanged
        Dim lc As Drawing2D.LineCap
        ' A SelectedIndex of -1 (nothing selected) is skipped. Otherwise the enum value whose name
        ' equals the selected string is assigned, and the same name match is used by the other
        ' list handlers below.
        If lbxPointerEndCap.SelectedIndex >= 0 Then
            For Each lc In [Enum].GetValues(GetType(Drawing2D.LineCap))
                If lc.ToString = lbxPointerEndCap.Items(lbxPointerEndCap.SelectedIndex) Then
                    StripGauge1.PointerEndCap = lc
                End If
            Next
        End If
        ' A Custom end cap also needs PointerCustomEndCap, and the pointer style is switched to
        ' Line whenever Custom is chosen.
        If StripGauge1.PointerEndCap = Drawing2D.LineCap.Custom Then
            ' Whenever Custom is the current end cap, the pointer style is forced to Line before
            ' the cap itself is built.
            StripGauge1.PointerStyle = StripGauge.StripGauge.PointerStyleType.Line
            ' The path runs (0,0) to (0,5) to (2,-1) to (0,-1) in cap units. It is passed as the
            ' fill path of the CustomLineCap, with no stroke path.
            Dim custcap As New Drawing2D.GraphicsPath
            custcap.AddLine(New Point(0, 0), New Point(0, 5))
            custcap.AddLine(New Point(0, 5), New Point(2, -1))
            custcap.AddLine(New Point(2, -1), New Point(0, -1))
            Dim cap As New Drawing2D.CustomLineCap(custcap, Nothing)
            ' BaseInset of 1 pulls the line's end back one unit into the cap, and WidthScale of 2
            ' doubles the cap's size relative to the pen width.
            cap.BaseInset = 1.0
            cap.WidthScale = 2.0
            StripGauge1.PointerCustomEndCap = cap
            ' The cap is disposed as soon as the setter returns. The gauge must not keep drawing
            ' with this same instance afterwards.
            cap.Dispose()
        End If
    End Sub

    Private Sub lbxPatternStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxPatternStyle.SelectedIndexChanged
        Dim pt As Drawing2D.HatchStyle
        ' Same name match as the end cap handler. Any HatchStyle chosen here is stored as
        ' PointerPattern regardless of the current pointer style.
        If lbxPatternStyle.SelectedIndex >= 0 Then
            For Each pt In [Enum].GetValues(GetType(Drawing2D.HatchStyle))
                If pt.ToString = lbxPatternStyle.Items(lbxPatternStyle.SelectedIndex) Then
                    StripGauge1.PointerPattern = pt
                End If
            Next
        End If
    End Sub

    Private Sub lbxPointerStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxPointerStyle.SelectedIndexChanged
        Dim pt As StripGauge.StripGauge.PointerStyleType
        ' Selecting Line here does not change the end cap. Only choosing Custom in the end cap
        ' list forces the style in the other direction.
        If lbxPointerStyle.SelectedIndex >= 0 Then
            For Each pt In [Enum].GetValues(GetType(StripGauge.StripGauge.PointerStyleType))
                If pt.ToString = lbxPointerStyle.Items(lbxPointerStyle.SelectedIndex) Then
                    StripGauge1.PointerStyle = pt
                End If
            Next
        End If
    End Sub

    Private Sub lbxShading_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxShading.SelectedIndexChanged
        Dim pt As StripGauge.StripGauge.ShadingType
        ' Skips a cleared selection, then assigns the ShadingType whose name matches the selected
        ' text.
        If lbxShading.SelectedIndex >= 0 Then
            For Each pt In [Enum].GetValues(GetType(StripGauge.StripGauge.ShadingType))
                If pt.ToString = lbxShading.Items(lbxShading.SelectedIndex) Then
                    StripGauge1.Shading = pt
                End If
            Next
        End If
    End Sub

    Private Sub lbxBorderStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxBorderStyle.SelectedIndexChanged
        Dim pt As StripGauge.StripGauge.BorderType
        ' The gauge property is set to a StripGauge.BorderType value matched by its name, as in
        ' the other list handlers.
        If lbxBorderStyle.SelectedIndex >= 0 Then
            For Each pt In [Enum].GetValues(GetType(StripGauge.StripGauge.BorderType))
                If pt.ToString = lbxBorderStyle.Items(lbxBorderStyle.SelectedIndex) Then
                    StripGauge1.BorderStyle = pt
                End If
            Next
        End If
    End Sub

    Private Sub chkTextValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTextValue.CheckedChanged
        ' Only Checked maps to True. The Unchecked and Indeterminate states both turn TextValue
        ' off.
        If chkTextValue.CheckState = CheckState.Checked Then
            StripGauge1.TextValue = True
        Else
            StripGauge1.TextValue = False
        End If
    End Sub

    Private Sub chkTransparent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTransparent.CheckedChanged
        ' Toggling keeps the RGB channels and rewrites only alpha: 128 when checked, 255 when not.
        ' For example, (255, 200, 50, 50) becomes (128, 200, 50, 50) and back again.
        Dim c As Color = StripGauge1.PointerColor
        If chkTransparent.Checked Then
            StripGauge1.PointerColor = Color.FromArgb(128, c.R, c.G, c.B)
        Else
            StripGauge1.PointerColor = Color.FromArgb(255, c.R, c.G, c.B)
        End If
    End Sub

    Private Sub cmdFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFont.Click
        ' The shared FontDialog1 is seeded with the gauge's font. On anything but Cancel, the new
        ' font is set on both gauges explicitly.
        FontDialog1.Font = StripGauge1.Font
        If FontDialog1.ShowDialog <> DialogResult.Cancel Then
            StripGauge1.Font = FontDialog1.Font
            StripGauge2.Font = FontDialog1.Font
        End If
    End Sub

    Private Sub cmdTickFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTickFont.Click
        ' The same FontDialog1 is reused, seeded this time with the tick text font. Only
        ' StripGauge1 is assigned directly here.
        FontDialog1.Font = StripGauge1.TickTextFont
        If FontDialog1.ShowDialog <> DialogResult.Cancel Then
            StripGauge1.TickTextFont = FontDialog1.Font
        End If
    End Sub

    Private Sub txtCtrlText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCtrlText.TextChanged
        ' Text is assigned to both gauges on every keystroke, so both captions always match the
        ' text box.
        StripGauge1.Text = txtCtrlText.Text
        StripGauge2.Text = txtCtrlText.Text
    End Sub

    Private Sub StripGauge1_RedZoneEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles StripGauge1.RedZoneEnter
        ' While the gauge reports being inside the red zone, the red zone check box takes the red
        ' zone colour. RedZoneLeave restores the system control colour.
        chkRedZoneMarker.BackColor = StripGauge1.RedZoneColor
    End Sub

    Private Sub StripGauge1_RedZoneLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StripGauge1.RedZoneLeave
        chkRedZoneMarker.BackColor = SystemColors.Control
    End Sub

    Private Sub cmdPointerImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPointerImage.Click
        ' A plain OpenFileDialog with no filter, so any file can be picked. Decoding failures are
        ' handled by the Try below.
        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog = DialogResult.Cancel Then
            Exit Sub
        End If
        Try
            ' The Bitmap constructor throws for a missing file or unreadable image. The Catch then
            ' shows a message and leaves the previous PointerBitmap in place. A Bitmap built from
            ' a file keeps that file open while the bitmap exists.
            Dim bmp As New Bitmap(dlg.FileName)
            StripGauge1.PointerBitmap = bmp
        Catch
            MsgBox("Error loading custom bitmap image. Please check that the selected filename contains a valid image.")
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Forces both gauges to repaint immediately, outside any property change.
        StripGauge1.Refresh()
        StripGauge2.Refresh()
    End Sub
End Class
