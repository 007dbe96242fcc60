' Draws a linear gauge control, horizontal or vertical, with major and minor tick marks, numeric
' labels, an optional red zone, a pointer in one of several styles and a caption. The work is
' split in two passes. Refresh paints everything that depends only on layout (background shading,
' ticks, labels, border) into the offscreen Buffer bitmap. OnPaint copies that bitmap and then
' draws the pointer and caption for the current Value. Setters that change the scale therefore
' call Refresh to rebuild the bitmap, while pointer and caption setters only call Invalidate. Most
' position properties are exposed as integer percentages but stored as 0..1 fractions of the panel
' or control.
Imports System.ComponentModel

''' <summary>
''' The toolbox icon is read from a resource named StripGauge.bmp next to this type. In the
''' designer, ValueChanged is the default event and Value is the default property.
''' </summary>
<ToolboxBitmap(GetType(StripGauge), "StripGauge.bmp"), DefaultEvent("ValueChanged"), DefaultProperty("Value")> _
Public Class StripGauge


#Region "declarations"

    ''' <summary>
    ''' Refresh draws the border last, over the shading and ticks. Thin draws a rectangle inset by
    ''' one pixel, Thick draws a 3-pixel-wide pen, and None draws nothing.
    ''' </summary>
    Public Enum BorderType
        [None] = 0
        Thin = 1
        Thick = 2
    End Enum

    ''' <summary>
    ''' HorizontalLeft, HorizontalRight, VerticalUpper and VerticalLower use a two-colour linear
    ''' gradient with a triangular blend. Every other non-None value uses a path gradient from
    ''' BackColor at the centre to BackSecondaryColor at the edges. Refresh swaps the axes for a
    ''' vertical gauge, so "horizontal" shading always follows the scale direction.
    ''' </summary>
    Public Enum ShadingType
        [None] = 0
        HorizontalLeft
        HorizontalRight
        VerticalUpper
        VerticalLower
        HorizontalEdge
        VerticalEdge
        CenterEdge
        HorizontalRoll
        VerticalRoll
        CenterRoll
    End Enum

    ''' <summary>
    ''' Line draws a single stroke at the value. Band, Pattern and the two shading styles fill a
    ''' rectangle from the scale origin up to the value. Bitmap stretches PointerBitmap over the
    ''' pointer area.
    ''' </summary>
    Public Enum PointerStyleType
        Line = 0
        Band = 1
        Pattern = 2
        Bitmap = 3
        ShadingHorizontal = 4
        ShadingVertical = 5
    End Enum

    Public Enum StripGaugeStyle
        Horizontal = 0
        Vertical = 1
    End Enum

    ''' <summary>
    ''' ControlPropertyChanged carries the name of the property whose setter ran. RedZoneEnter and
    ''' RedZoneLeave are raised only from the Value setter, and only while RedZoneMarker is True.
    ''' </summary>
    Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ControlPropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
    Public Event RedZoneEnter(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event RedZoneLeave(ByVal sender As Object, ByVal e As EventArgs)

    Dim myStyle As StripGaugeStyle
    Dim myShading As ShadingType
    Dim myBorderStyle As BorderType
    Dim myValue As Single
    ''' <summary>
    ''' Value at which the red zone begins. In Refresh a value of 0 also turns off red colouring of
    ''' ticks and labels.
    ''' </summary>
    Dim myRedZone As Single
    Dim myRedZoneMarker As Boolean
    ''' <summary>
    ''' The magnitude is kept positive here and the direction in myRangeSign (+1 or -1). The Range
    ''' getter multiplies the two back together, and the drawing code reverses the scale when the
    ''' sign is negative.
    ''' </summary>
    Dim myRange As Single
    Dim myRangeSign As Integer
    ''' <summary>
    ''' Value shown at the origin end of the scale. It is added to every label and subtracted from
    ''' Value before the pointer is placed.
    ''' </summary>
    Dim myRangeOffset As Single
    ''' <summary>
    ''' Width and Height are read as percentages of the control. They are copied into myPanelWidth
    ''' (along the scale) and myPanelHeight (across it) as fractions.
    ''' </summary>
    Dim myPanelSize As Size
    Dim myPanelHeight As Single
    Dim myPanelWidth As Single
    ''' <summary>
    ''' Offset of the panel from the control's top edge (horizontal gauge) or left edge (vertical
    ''' gauge), as a fraction of that dimension.
    ''' </summary>
    Dim myPanelTop As Single

    ''' <summary>
    ''' Start and end of the pointer across the scale, as fractions of the panel's across-scale
    ''' size.
    ''' </summary>
    Dim myPointerStart As Single
    Dim myPointerEnd As Single
    Dim myPointerWidth As Integer
    Dim myPointerEndCap As System.Drawing.Drawing2D.LineCap
    Dim myPointerCustomEndCap As System.Drawing.Drawing2D.CustomLineCap
    Dim myPointerStyle As PointerStyleType
    Dim myPointerBitMap As Bitmap
    Dim myPointerpattern As Drawing2D.HatchStyle

    Dim myTickMarks As Integer
    Dim mySubticks As Integer
    Dim myTickWidth As Integer
    ''' <summary>
    ''' Start and end of the major tick lines across the scale, as fractions of the panel's
    ''' across-scale size.
    ''' </summary>
    Dim myTickStart As Single
    Dim myTickEnd As Single
    ''' <summary>
    ''' Minor tick length as a fraction of the major tick length. 0 selects half length, with the
    ''' middle minor tick drawn at three quarters.
    ''' </summary>
    Dim mySubTickSize As Single

    ''' <summary>
    ''' Label position across the scale as a fraction of the panel. Refresh draws labels only while
    ''' this is below 1.
    ''' </summary>
    Dim myTickTextTop As Single
    Dim myTickTextFont As Font
    ''' <summary>
    ''' Caption position as a fraction of the whole control's height (horizontal gauge) or width
    ''' (vertical gauge).
    ''' </summary>
    Dim myTextTop As Single
    Dim myTextValue As Boolean

    Dim myPointerColor As Color
    ''' <summary>
    ''' Companion colour derived from myPointerColor by the PointerColor setter. It is the
    ''' background of the hatch brush and one end of the shading gradients.
    ''' </summary>
    Dim myPointerColor2 As Color
    Dim myTickColor As Color
    Dim myRedZoneColor As Color
    Dim myBackSecondaryColor As Color
    ''' <summary>
    ''' Remembers whether the last Value was inside the red zone, so the enter and leave events fire
    ''' once per crossing rather than on every change.
    ''' </summary>
    Dim RedZoneActive As Boolean
    ''' <summary>
    ''' Offscreen image of the static gauge. Refresh replaces and owns it; OnPaint only reads it.
    ''' </summary>
    Dim Buffer As Bitmap
    Dim Shorter As Integer
    Dim Center As Integer
    ''' <summary>
    ''' Pixel height of the tick label text, measured by Refresh. The PointerEnd setter also reads
    ''' it.
    ''' </summary>
    Dim TextHeight As Single

    ''' <summary>
    ''' Long-lived drawing objects that the setters reconfigure, so that OnPaint does not rebuild
    ''' them on every paint. FillBrush serves the Band style and PatternBrush the Pattern style.
    ''' </summary>
    Dim PointerPen As Pen
    Dim HubBrush As SolidBrush
    Dim FillBrush As SolidBrush
    Dim PatternBrush As Drawing2D.HatchBrush
    ''' <summary>
    ''' Sigma-bell focus and scale for the shading pointer styles, both derived from PointerWidth in
    ''' its setter.
    ''' </summary>
    Dim BrFocus As Single
    Dim BrScale As Single

    ''' <summary>
    ''' Starts each property at its DefaultValue, with the pen and brushes that the setters
    ''' change.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The pen and brushes are created with empty colours first, because the setters at the end
        ' of the constructor mutate them rather than creating them.
        PointerPen = New Pen(Color.Empty)
        HubBrush = New SolidBrush(Color.Empty)
        FillBrush = New SolidBrush(Color.Empty)
        ' The hatch brush starts from the enum's default value in myPointerpattern. PointerColor
        ' replaces it a few lines below.
        PatternBrush = New Drawing2D.HatchBrush(myPointerpattern, Color.Empty)
        ' Fields are assigned directly so that construction raises no ControlPropertyChanged
        ' events and triggers no repeated rebuilds.
        myBorderStyle = BorderType.Thin
        myValue = 10
        myRange = 100
        myRangeSign = 1
        myPanelSize = New Size(80, 80)
        myPanelHeight = 0.8
        myPanelWidth = 0.8
        myPanelTop = 0.1
        myTickMarks = 10
        myTickWidth = 2
        myTickStart = 0.8
        myTickEnd = 1
        mySubTickSize = 0.5
        myTickTextFont = New Font("Microsoft Sans Serif", 8.25)
        myTickTextTop = 0.2
        myTextTop = 1
        myTextValue = True
        myPointerStart = 0.4
        myPointerEnd = 0.7
        myTickColor = Color.Yellow
        myBackSecondaryColor = Color.Gray
        ' These setters also set the pen, the brushes, the second colour and the bell.
        PointerWidth = 2
        PointerColor = Color.Orange
        ' Unlike the two setters above, the RedZoneColor setter calls Refresh. This builds the
        ' first Buffer when the control already has a non-zero size, and OnPaint draws nothing
        ' until that has happened.
        RedZoneColor = Color.Red
    End Sub


#End Region

#Region "properties"

    ''' <summary>
    ''' There is no equality test. Switching style swaps every axis, so the whole buffer is rebuilt
    ''' even when the style is unchanged.
    ''' </summary>
    <DefaultValue(StripGaugeStyle.Horizontal), Browsable(True), Description("Gauge style (Horizontal or vertical)"), Category("Appearance")> _
    Public Property GaugeStyle() As StripGaugeStyle
        Get
            Return myStyle
        End Get
        Set(ByVal Value As StripGaugeStyle)
            myStyle = Value
            RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("GaugeStyle"))
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Setting the current value again does nothing. Only Invalidate is needed, because the pointer
    ''' and caption are drawn in OnPaint over the existing buffer.
    ''' </summary>
    <Browsable(True), Description("Value of the gauge (pointer position)"), Category("Behavior"), DefaultValue(10.0F)> _
    Public Property Value() As Single
        Get
            Return myValue
        End Get
        Set(ByVal val As Single)
            If Not myValue = val Then
                myValue = val
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("Value"))
                Me.Invalidate()
                RaiseEvent ValueChanged(Me, New EventArgs())
                ' Red zone state is re-checked only here. Changing RedZone, Range or RedZoneMarker
                ' by itself raises no enter or leave event until the next Value change.
                If myRedZoneMarker Then
                    ' For a positive range the zone is every value at or above RedZone; for a
                    ' negative range it is every value at or below it. With Range 100 and RedZone
                    ' 80, Value 85 enters the zone and a later 70 leaves it. Unlike the tick
                    ' colouring in Refresh, a RedZone of 0 is an ordinary threshold here.
                    If (myRangeSign > 0 AndAlso myValue >= myRedZone) OrElse (myRangeSign < 0 AndAlso myValue <= myRedZone) Then
                        If Not RedZoneActive Then
                            RedZoneActive = True
                            RaiseEvent RedZoneEnter(Me, New EventArgs)
                        End If
                    Else
                        If RedZoneActive Then
                            RedZoneActive = False
                            RaiseEvent RedZoneLeave(Me, New EventArgs)
                        End If
                    End If
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Refresh is needed because tick and label colours are baked into the buffer according to the
    ''' red zone.
    ''' </summary>
    <Browsable(True), Description("Red zone start point."), Category("Behavior"), DefaultValue(0.0F)> _
    Public Property RedZone() As Single
        Get
            Return myRedZone
        End Get
        Set(ByVal val As Single)
            If Not myRedZone = val Then
                myRedZone = val
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("RedZone"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Affects only event raising, so the buffer is left as it is.
    ''' </summary>
    <Browsable(True), Description("Controls whether the gauge control responds to red zone events."), Category("Behavior"), DefaultValue(False)> _
    Public Property RedZoneMarker() As Boolean
        Get
            Return myRedZoneMarker
        End Get
        Set(ByVal newvalue As Boolean)
            If Not myRedZoneMarker = newvalue Then
                myRedZoneMarker = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("RedZoneMarker"))
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter recombines magnitude and sign, so a stored 50 with sign -1 reads back as -50.
    ''' </summary>
    <Browsable(True), Description("Value range (maximum value) of the gauge"), Category("Behavior"), DefaultValue(100.0F)> _
    Public Property Range() As Single
        Get
            Return myRange * myRangeSign
        End Get
        Set(ByVal newrange As Single)
            ' Zero is ignored. Refresh and OnPaint divide by myRange, so the range must stay
            ' non-zero.
            If newrange = 0 Then
                Exit Property
            End If
            ' Magnitude and sign are compared separately, so changing 100 to -100 counts as a
            ' change and flips the scale.
            If Not myRange = Math.Abs(newrange) OrElse Not myRangeSign = Math.Sign(newrange) Then
                myRange = Math.Abs(newrange)
                myRangeSign = Math.Sign(newrange)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("Range"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shifts the label values and the pointer origin, which is why the buffer is rebuilt.
    ''' </summary>
    <Browsable(True), Description("Value range offset of the gauge"), Category("Behavior"), DefaultValue(0.0F)> _
    Public Property RangeOffset() As Single
        Get
            Return myRangeOffset
        End Get
        Set(ByVal newvalue As Single)
            If Not myRangeOffset = newvalue Then
                myRangeOffset = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("RangeOffset"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The change test compares the new size as rounded fractions with the stored ones. For
    ''' example, 80,60 becomes 0.8 and 0.6. The values are not clamped, so sizes above 100 make the
    ''' panel larger than the control.
    ''' </summary>
    <Browsable(True), Description("Inner panel Size"), Category("Appearance"), DefaultValue(GetType(Size), "80,80")> _
    Public Property PanelSize() As Size
        Get
            Return myPanelSize
        End Get
        Set(ByVal Value As Size)
            If (Not CSng(Math.Round(Value.Height / 100, 2)) = myPanelHeight) Or (Not CSng(Math.Round(Value.Width / 100, 2)) = myPanelWidth) Then
                myPanelSize = Value
                myPanelHeight = myPanelSize.Height / 100
                myPanelWidth = myPanelSize.Width / 100
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PanelSize"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter turns the stored fraction back into a percentage, so 0.1 reads as 10. Values of
    ''' 100 or more clamp to 1, while negative values are stored as they are.
    ''' </summary>
    <Browsable(True), Description("Inner panel top position"), Category("Appearance"), DefaultValue(10)> _
    Public Property PanelTop() As Integer
        Get
            Return myPanelTop * 100
        End Get
        Set(ByVal newvalue As Integer)
            If myPanelTop <> CSng(Math.Round(newvalue / 100, 2)) Then
                If newvalue >= 100 Then
                    myPanelTop = 1
                Else
                    myPanelTop = Math.Round(newvalue / 100, 2)
                End If
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PanelTop"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' No equality test, so every assignment rebuilds the buffer.
    ''' </summary>
    <Browsable(True), Description("Gauge background shading type"), Category("Appearance"), DefaultValue(ShadingType.None)> _
    Public Property Shading() As ShadingType
        Get
            Return myShading
        End Get
        Set(ByVal newvalue As ShadingType)
            myShading = newvalue
            RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("Shading"))
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' No equality test. The border is part of the buffer, so every assignment rebuilds it.
    ''' </summary>
    <Browsable(True), Description("Gauge border type"), Category("Appearance"), DefaultValue(BorderType.Thin)> _
    Public Property BorderStyle() As BorderType
        Get
            Return myBorderStyle
        End Get
        Set(ByVal newvalue As BorderType)
            myBorderStyle = newvalue
            RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("BorderStyle"))
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Held at a minimum of 1, because Refresh divides both the range and the panel length by the
    ''' tick count. The change test runs before the clamp.
    ''' </summary>
    <Browsable(True), Description("Number of major tick mark divisions"), Category("Appearance"), DefaultValue(10)> _
    Public Property TickMarks() As Integer
        Get
            Return myTickMarks
        End Get
        Set(ByVal newvalue As Integer)
            If Not myTickMarks = newvalue Then
                If newvalue < 1 Then
                    myTickMarks = 1
                Else
                    myTickMarks = newvalue
                End If
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("TickMarks"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Not clamped. Refresh draws minor ticks only when this is above 0, and 1 yields none, because
    ''' its inner loop runs from 1 to SubTicks - 1.
    ''' </summary>
    <Browsable(True), Description("Number of sub-tick mark divisions"), Category("Appearance"), DefaultValue(0)> _
    Public Property SubTicks() As Integer
        Get
            Return mySubticks
        End Get
        Set(ByVal newvalue As Integer)
            If Not mySubticks = newvalue Then
                mySubticks = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("SubTicks"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Negative widths clamp to 0. At 0 Refresh skips the major tick lines, but minor ticks are
    ''' still drawn with a 1-pixel pen.
    ''' </summary>
    <Browsable(True), Description("Width of each tick mark"), Category("Appearance"), DefaultValue(2)> _
    Public Property TickWidth() As Integer
        Get
            Return myTickWidth
        End Get
        Set(ByVal newvalue As Integer)
            If Not myTickWidth = newvalue Then
                If newvalue < 0 Then
                    myTickWidth = 0
                Else
                    myTickWidth = newvalue
                End If
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("TickWidth"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as a fraction. For example, the default 80 with TickEnd 100 draws each major tick
    ''' over the outer fifth of the panel's across-scale size.
    ''' </summary>
    <Browsable(True), Description("Start point of the tick marks"), Category("Appearance"), DefaultValue(80)> _
    Public Property TickStart() As Integer
        Get
            Return myTickStart * 100
        End Get
        Set(ByVal newvalue As Integer)
            If Not myTickStart = CSng(Math.Round(newvalue / 100, 2)) Then
                myTickStart = Math.Round(newvalue / 100, 2)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("TickStart"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as a fraction of the panel's across-scale size. It can lie below TickStart, in which
    ''' case the ticks are drawn in the opposite direction.
    ''' </summary>
    <Browsable(True), Description("End point of the tick marks"), Category("Appearance"), DefaultValue(100)> _
    Public Property TickEnd() As Integer
        Get
            Return myTickEnd * 100
        End Get
        Set(ByVal newvalue As Integer)
            If Not myTickEnd = CSng(Math.Round(newvalue / 100, 2)) Then
                myTickEnd = Math.Round(newvalue / 100, 2)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("TickEnd"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as a fraction of the major tick length, so 50 makes minor ticks half as long. 0
    ''' switches Refresh to the half and three-quarter pattern.
    ''' </summary>
    <Browsable(True), Description("Size of the sub-tick marks"), Category("Appearance"), DefaultValue(50)> _
    Public Property SubTickSize() As Integer
        Get
            Return mySubTickSize * 100
        End Get
        Set(ByVal newvalue As Integer)
            If Not mySubTickSize = CSng(Math.Round(newvalue / 100, 2)) Then
                mySubTickSize = Math.Round(newvalue / 100, 2)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("SubTickSize"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' A new font changes the label text and its measured height, so the buffer is rebuilt.
    ''' </summary>
    <Browsable(True), Description("Tick text font"), Category("Appearance"), DefaultValue(GetType(Font), "Microsoft Sans Serif, 8.25pt")> _
    Public Property TickTextFont() As Font
        Get
            Return myTickTextFont
        End Get
        Set(ByVal newvalue As Font)
            If Not myTickTextFont.Equals(newvalue) Then
                myTickTextFont = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("TickTextFont"))
                Me.Refresh()
                MyBase.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' A value of 0 or less places the labels at the tick end. A value of 100 or more stores 1,
    ''' which hides the labels, because Refresh draws them only below 1.
    ''' </summary>
    <Browsable(True), Description("Position of the tick mark text"), Category("Appearance"), DefaultValue(20)> _
    Public Property TickTextTop() As Integer
        Get
            Return myTickTextTop * 100
        End Get
        Set(ByVal newvalue As Integer)
            If myTickTextTop <> CSng(Math.Round(newvalue / 100, 2)) Then
                If newvalue <= 0 Then
                    myTickTextTop = myTickEnd
                ElseIf newvalue >= 100 Then
                    myTickTextTop = 1
                Else
                    myTickTextTop = Math.Round(newvalue / 100, 2)
                End If
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("TickTextTop"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Clamped like TickTextTop. Unlike the labels, a stored 1 does not hide the caption; OnPaint
    ''' still places it at the control's full height or width.
    ''' </summary>
    <Browsable(True), Description("Position of the control text"), Category("Appearance"), DefaultValue(100)> _
    Public Property TextTop() As Integer
        Get
            Return myTextTop * 100
        End Get
        Set(ByVal newvalue As Integer)
            If Not myTextTop = CSng(Math.Round(newvalue / 100, 2)) Then

                If newvalue <= 0 Then
                    myTextTop = myTickEnd
                ElseIf newvalue >= 100 Then
                    myTextTop = 1
                Else
                    myTextTop = Math.Round(newvalue / 100, 2)
                End If

                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("TextTop"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' True shows the numeric Value as the caption, False shows the control's Text. Both are drawn
    ''' by OnPaint.
    ''' </summary>
    <Browsable(True), Description("Controls whether the display text is the control text or the current Value."), Category("Behavior"), DefaultValue(True)> _
    Public Property TextValue() As Boolean
        Get
            Return myTextValue
        End Get
        Set(ByVal newvalue As Boolean)
            If Not myTextValue = newvalue Then
                myTextValue = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("TextValue"))
                If myTextValue Then
                    Me.Refresh()
                Else
                    Me.Invalidate()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only a repaint is needed, because the pointer is drawn in OnPaint from the stored fraction.
    ''' </summary>
    <Browsable(True), Description("Start point for the indicator pointer"), Category("Appearance"), DefaultValue(40)> _
    Public Property PointerStart() As Integer
        Get
            Return myPointerStart * 100
        End Get
        Set(ByVal newvalue As Integer)
            If Not (myPointerStart = CSng(Math.Round(newvalue / 100, 2))) Then
                myPointerStart = Math.Round(newvalue / 100, 2)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PointerStart"))
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only a repaint is needed, because the pointer is drawn in OnPaint.
    ''' </summary>
    <Browsable(True), Description("End point of the indicator pointer."), Category("Appearance"), DefaultValue(70)> _
    Public Property PointerEnd() As Integer
        Get
            Return myPointerEnd * 100
        End Get
        Set(ByVal newvalue As Integer)
            If Not (myPointerEnd = CSng(Math.Round(newvalue / 100, 2))) Then
                ' A value of 0 derives the end from the label position minus the TextHeight last
                ' measured by Refresh, instead of storing 0.
                If newvalue = 0 Then myPointerEnd = (myTickTextTop - TextHeight) Else myPointerEnd = Math.Round(newvalue / 100, 2)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PointerEnd"))
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Also sets the width of a Bitmap pointer and the shading bell. A width of 0 hides a Line
    ''' pointer.
    ''' </summary>
    <Browsable(True), Description("Width of the indicator pointer."), Category("Appearance"), DefaultValue(2)> _
    Public Property PointerWidth() As Integer
        Get
            Return myPointerWidth
        End Get
        Set(ByVal newvalue As Integer)
            If Not myPointerWidth = newvalue Then
                ' A negative value stores 0 without touching the pen, so the pen keeps its
                ' previous width. OnPaint skips Line drawing at width 0 either way.
                If newvalue < 0 Then
                    myPointerWidth = 0
                Else
                    myPointerWidth = newvalue
                    PointerPen.Width = myPointerWidth
                End If
                ' The last digit of the width picks the bell focus in roughly eighths. The tens
                ' digit lowers the bell scale in steps of 0.1. For example, width 13 gives BrFocus
                ' 0.38 and BrScale Round(1 - 1/10, 1) = 0.9.
                Select Case (myPointerWidth Mod 10)
                    Case 0 : BrFocus = 0
                    Case 1 : BrFocus = 0.12
                    Case 2 : BrFocus = 0.25
                    Case 3 : BrFocus = 0.38
                    Case 4 : BrFocus = 0.5
                    Case 5 : BrFocus = 0.5
                    Case 6 : BrFocus = 0.62
                    Case 7 : BrFocus = 0.75
                    Case 8 : BrFocus = 0.88
                    Case 9 : BrFocus = 1
                End Select
                BrScale = Math.Round(1 - (myPointerWidth \ 10) / 10, 1)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PointerWidth"))
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Picks the drawing branch in OnPaint, so only a repaint is needed.
    ''' </summary>
    <Browsable(True), Description("Indicator pointer style."), Category("Appearance"), DefaultValue(GetType(PointerStyleType), "Line")> _
    Public Property PointerStyle() As PointerStyleType
        Get
            Return myPointerStyle
        End Get
        Set(ByVal newvalue As PointerStyleType)
            If Not myPointerStyle = newvalue Then
                myPointerStyle = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PointerStyle"))
                Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only the end cap changes; the start and dash caps stay flat. The cap shows only for the Line
    ''' style, because other styles do not stroke with this pen.
    ''' </summary>
    <Browsable(True), Description("Indicator pointer shape."), Category("Appearance"), DefaultValue(GetType(Drawing2D.LineCap), "Flat")> _
    Public Property PointerEndCap() As Drawing2D.LineCap
        Get
            Return myPointerEndCap
        End Get
        Set(ByVal newvalue As Drawing2D.LineCap)
            If Not myPointerEndCap = newvalue Then
                myPointerEndCap = newvalue
                PointerPen.SetLineCap(Drawing2D.LineCap.Flat, myPointerEndCap, Drawing2D.DashCap.Flat)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PointerEndCap"))
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' A clone is stored and handed to the pen, so later changes to the caller's cap do not show.
    ''' Nothing drops the custom cap, and the pen goes back to PointerEndCap.
    ''' </summary>
    <Browsable(True), Description("Indicator pointer custom shape."), Category("Appearance"), DefaultValue(GetType(Drawing2D.CustomLineCap), Nothing)> _
    Public Property PointerCustomEndCap() As Drawing2D.CustomLineCap
        Get
            Return myPointerCustomEndCap
        End Get
        Set(ByVal newvalue As Drawing2D.CustomLineCap)
            ' A Nothing value goes back to the plain cap chosen by PointerEndCap.
            If Not Object.Equals(myPointerCustomEndCap, newvalue) Then
                If newvalue Is Nothing Then
                    myPointerCustomEndCap = Nothing
                    PointerPen.SetLineCap(Drawing2D.LineCap.Flat, myPointerEndCap, Drawing2D.DashCap.Flat)
                Else
                    myPointerCustomEndCap = newvalue.Clone()
                    PointerPen.CustomEndCap = myPointerCustomEndCap
                End If
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PointerCustomEndCap"))
                Me.Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The hatch style of an existing brush cannot change. The old brush is disposed and a new one
    ''' is built with the pointer colour in front and its companion colour behind.
    ''' </summary>
    <Browsable(True), Description("Indicator pointer pattern (Strip mode)."), Category("Appearance"), DefaultValue(GetType(Drawing2D.HatchStyle), "None")> _
    Public Property PointerPattern() As Drawing2D.HatchStyle
        Get
            Return myPointerpattern
        End Get
        Set(ByVal newvalue As Drawing2D.HatchStyle)
            If Not myPointerpattern = newvalue Then
                myPointerpattern = newvalue
                PatternBrush.Dispose()
                PatternBrush = New Drawing2D.HatchBrush(myPointerpattern, myPointerColor, myPointerColor2)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PointerPattern"))
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The companion colour, pen, band brush and hatch brush are all derived here, so every pointer
    ''' style follows this colour.
    ''' </summary>
    <Browsable(True), Description("Color of the pointer."), Category("Appearance"), DefaultValue(GetType(Color), "Orange")> _
    Public Property PointerColor() As Color
        Get
            Return myPointerColor
        End Get
        Set(ByVal newvalue As Color)
            If Not myPointerColor = newvalue Then
                myPointerColor = newvalue
                ' Each RGB channel is shifted by half the range and wrapped, and alpha is kept.
                ' For example, Orange (255,165,0) becomes (127,37,128).
                myPointerColor2 = Color.FromArgb(myPointerColor.A, (myPointerColor.R + 128) Mod 256, (myPointerColor.G + 128) Mod 256, (myPointerColor.B + 128) Mod 256)
                PointerPen.Color = myPointerColor
                FillBrush.Color = myPointerColor
                ' Hatch brush colours are fixed when the brush is built, so it is rebuilt rather
                ' than recoloured.
                PatternBrush.Dispose()
                PatternBrush = New Drawing2D.HatchBrush(myPointerpattern, myPointerColor, myPointerColor2)
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PointerColor"))
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raises ControlPropertyChanged only when the colour actually differs from the base control's
    ''' value.
    ''' </summary>
    Public Overrides Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal newvalue As Color)
            If Not MyBase.BackColor = newvalue Then
                MyBase.BackColor = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("BackColor"))
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Refresh uses this colour for the label brush and OnPaint for the caption.
    ''' </summary>
    Public Overrides Property ForeColor() As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal newvalue As Color)
            If Not MyBase.ForeColor = newvalue Then
                MyBase.ForeColor = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("ForeColor"))
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' No equality test. MakeTransparent alters the given bitmap itself, so the caller's image also
    ''' loses its magenta pixels.
    ''' </summary>
    <Browsable(True), Description("Bitmap for the Custom pointer."), Category("Appearance"), DefaultValue(GetType(Bitmap), Nothing)> _
    Public Property PointerBitmap() As Bitmap
        Get
            Return myPointerBitMap
        End Get
        Set(ByVal newvalue As Bitmap)
            myPointerBitMap = newvalue
            If Not myPointerBitMap Is Nothing Then myPointerBitMap.MakeTransparent(Color.Magenta)
            RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("PointerBitmap"))
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The tick pen is built from this colour on every Refresh, so the buffer is rebuilt.
    ''' </summary>
    <Browsable(True), Description("Color of the ticks."), Category("Appearance"), DefaultValue(GetType(Color), "Yellow")> _
    Public Property TickColor() As Color
        Get
            Return myTickColor
        End Get
        Set(ByVal newvalue As Color)
            If Not myTickColor = newvalue Then
                myTickColor = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("TickColor"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' HubBrush is kept in step with this colour. Refresh builds its own zone pen and label brush
    ''' from the field.
    ''' </summary>
    <Browsable(True), Description("Color of ticks in the red zone."), Category("Appearance"), DefaultValue(GetType(Color), "Red")> _
    Public Property RedZoneColor() As Color
        Get
            Return myRedZoneColor
        End Get
        Set(ByVal newvalue As Color)
            If Not myRedZoneColor = newvalue Then
                myRedZoneColor = newvalue
                HubBrush.Color = myRedZoneColor
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("RedZoneColor"))
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Used as the edge or far colour of the background shading and as the border colour, both of
    ''' which live in the buffer.
    ''' </summary>
    <Browsable(True), Description("Color used for background shading."), Category("Appearance"), DefaultValue(GetType(Color), "Gray")> _
    Public Property BackSecondaryColor() As Color
        Get
            Return myBackSecondaryColor
        End Get
        Set(ByVal newvalue As Color)
            If Not myBackSecondaryColor = newvalue Then
                myBackSecondaryColor = newvalue
                RaiseEvent ControlPropertyChanged(Me, New PropertyChangedEventArgs("BackSecondaryColor"))
                Me.Refresh()
            End If
        End Set
    End Property


#End Region

#Region "create offscreen buffer for flicker free rendering"


    ''' <summary>
    ''' Rebuilds Buffer from scratch on each call, then forces a repaint so that OnPaint lays the
    ''' pointer and caption on top of it.
    ''' </summary>
    Public Overrides Sub Refresh()

        Dim gauge As Graphics
        Dim tickPen As Pen
        Dim zonePen As Pen
        Dim TextBrush As Brush
        Dim LabelFormat As StringFormat
        Dim outText As String
        Dim TextSize As SizeF
        Dim MarkSize As Single

        ' Value units per major division. For example, Range 100 with 10 tick marks gives 10.
        MarkSize = myRange / myTickMarks
        zonePen = New Pen(myRedZoneColor, myTickWidth)

        tickPen = New Pen(myTickColor, myTickWidth)
        TextBrush = New SolidBrush(Me.ForeColor)
        Dim ZoneTextBrush As New SolidBrush(myRedZoneColor)

        ' A zero-sized control cannot back a bitmap, so the previous Buffer is kept and nothing is
        ' drawn.
        If Height <= 0 OrElse Width <= 0 Then _
            Exit Sub

        ' The old bitmap is disposed before it is replaced, because a new one is allocated on
        ' every refresh.
        If Not Buffer Is Nothing Then Buffer.Dispose()
        ' Pixels that nothing paints stay transparent, so with Shading None the control's own
        ' background shows through.
        Buffer = New Bitmap(Width, Height, Imaging.PixelFormat.Format32bppArgb)

        gauge = Graphics.FromImage(Buffer)
        gauge.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
        gauge.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' The same full-client rectangle is set as the control's Region and reused as the outline
        ' of the path gradient brush below.
        Dim RegionPath As System.Drawing.Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath

        RegionPath.AddRectangle(New Rectangle(0, 0, Me.Width, Me.Height))

        Me.Region = New Region(RegionPath)

        Dim r As Rectangle = New Rectangle(0, 0, Width, Height)
        Dim AlongScaleMode, AcrossScaleMode As System.Drawing.Drawing2D.LinearGradientMode

        ' "Along" runs in the direction of the scale and "Across" perpendicular to it. The two are
        ' swapped for a vertical gauge.
        AlongScaleMode = Drawing2D.LinearGradientMode.Horizontal
        AcrossScaleMode = Drawing2D.LinearGradientMode.Vertical

        If myStyle = StripGaugeStyle.Vertical Then
            AlongScaleMode = Drawing2D.LinearGradientMode.Vertical
            AcrossScaleMode = Drawing2D.LinearGradientMode.Horizontal
        End If

        Select Case myShading

            Case ShadingType.None

            Case ShadingType.HorizontalRight
                Dim myBrush As New System.Drawing.Drawing2D.LinearGradientBrush(r, BackColor, myBackSecondaryColor, AlongScaleMode)
                ' A triangular blend with focus 1 runs from BackColor at the start to the
                ' secondary colour at the far end. Focus 0, used in the next case, puts the
                ' secondary colour at the start instead.
                myBrush.SetBlendTriangularShape(1)
                gauge.FillRectangle(myBrush, r)
            Case ShadingType.HorizontalLeft
                Dim myBrush As New System.Drawing.Drawing2D.LinearGradientBrush(r, BackColor, myBackSecondaryColor, AlongScaleMode)
                myBrush.SetBlendTriangularShape(0)
                gauge.FillRectangle(myBrush, r)
            Case ShadingType.VerticalLower
                Dim myBrush As New System.Drawing.Drawing2D.LinearGradientBrush(r, BackColor, myBackSecondaryColor, AcrossScaleMode)
                myBrush.SetBlendTriangularShape(1)
                gauge.FillRectangle(myBrush, r)
            Case ShadingType.VerticalUpper
                Dim myBrush As New System.Drawing.Drawing2D.LinearGradientBrush(r, BackColor, myBackSecondaryColor, AcrossScaleMode)
                myBrush.SetBlendTriangularShape(0)
                gauge.FillRectangle(myBrush, r)
            ' These shadings use a path gradient with BackColor at the centre and the secondary
            ' colour at the rectangle's edges. FocusScales sets how much of the centre stays at
            ' full BackColor.
            Case Else

                Dim scale1, scale2, yh As Single
                ' yh is the shaded edge thickness in pixels, and scale1 and scale2 are that
                ' thickness relative to the height and the width. For example, 200x40 gives yh 12,
                ' scale1 0.3 and scale2 0.06.
                yh = (Height + Width) / 20
                scale1 = yh / Height
                scale2 = yh / Width
                Dim myBrush As New System.Drawing.Drawing2D.PathGradientBrush(RegionPath)
                myBrush.CenterColor = BackColor
                myBrush.SurroundColors = New Color() {myBackSecondaryColor}
                myBrush.SetSigmaBellShape(1)

                Select Case myShading
                    Case ShadingType.HorizontalEdge
                        ' Shrinking only the X focus shades the left and right edges of a
                        ' horizontal gauge. A vertical gauge shrinks Y instead, so the shaded
                        ' edges stay at the ends of the scale.
                        myBrush.FocusScales = New PointF(1 - scale2, 1)
                        If myStyle = StripGaugeStyle.Vertical Then
                            myBrush.FocusScales = New PointF(1, 1 - scale1)
                        End If
                    Case ShadingType.VerticalEdge
                        myBrush.FocusScales = New PointF(1, 1 - scale1)
                        If myStyle = StripGaugeStyle.Vertical Then
                            myBrush.FocusScales = New PointF(1 - scale2, 1)
                        End If
                    Case ShadingType.HorizontalRoll
                        ' A 0.5 focus leaves a broad gradient on both sides of the centre line,
                        ' giving a rolled look.
                        myBrush.FocusScales = New PointF(0.5, 1)
                        If myStyle = StripGaugeStyle.Vertical Then
                            myBrush.FocusScales = New PointF(1, 0.5)
                        End If
                    Case ShadingType.VerticalRoll
                        myBrush.FocusScales = New PointF(1, 0.5)
                        If myStyle = StripGaugeStyle.Vertical Then
                            myBrush.FocusScales = New PointF(0.5, 1)
                        End If
                    Case ShadingType.CenterRoll
                        myBrush.FocusScales = New PointF(0.5, 0.5)
                    Case ShadingType.CenterEdge
                        myBrush.FocusScales = New PointF(1 - scale2, 1 - scale1)
                End Select
                gauge.FillRectangle(myBrush, r)
        End Select

        gauge.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        'draw the gauge scales and significators
        If myStyle = StripGaugeStyle.Horizontal Then

            Dim HPanelRestMargin, VPanelRestMargin, HPanelUsable, VPanelUsable, PanelHStart, PanelHEnd, HPanelMarkSize As Single
            ' The panel is centred along the scale. For example, Width 200 and PanelSize width 80
            ' leave a margin of 20 on each side and 160 pixels of scale.
            HPanelRestMargin = (Width / 2) * (1 - myPanelWidth)
            ' With Height 40, PanelTop 10 and panel height 80, the offset is 4 and the usable
            ' height is 32. The ticks then run from 4 + 32*0.8 = 29.6 to 4 + 32*1 = 36.
            VPanelRestMargin = Height * myPanelTop
            HPanelUsable = Width * myPanelWidth
            VPanelUsable = Height * myPanelHeight
            PanelHStart = VPanelRestMargin + VPanelUsable * myTickStart
            PanelHEnd = VPanelRestMargin + VPanelUsable * myTickEnd
            ' Pixel spacing of major ticks, 160/10 = 16 in the example.
            HPanelMarkSize = myPanelWidth * Width / myTickMarks

            Dim i As Integer
            ' The loop is inclusive, so TickMarks divisions draw TickMarks + 1 major ticks, one at
            ' each end.
            For i = 0 To myTickMarks
                Dim CurrentTickPosition As Single
                CurrentTickPosition = HPanelMarkSize * i
                Dim CurrentTicks As Boolean

                ' True means normal colour. The tick's value is compared with RedZone shifted by
                ' the offset, and a RedZone of 0 keeps every tick normal. For example, with Range
                ' 100, RedZone 80 and 10 marks, ticks 0 to 70 are normal and 80 to 100 are red.
                CurrentTicks = (((MarkSize * i) < (myRedZone - myRangeOffset)) OrElse (myRedZone = 0))
                If myRangeSign < 0 Then
                    ' A negative range runs the scale backwards, so the tick at index i stands for
                    ' myRange minus its distance from the left.
                    CurrentTicks = (((myRange - (MarkSize * i)) > (myRedZone - myRangeOffset)) OrElse (myRedZone = 0))
                End If


                If myTickWidth > 0 Then
                    If CurrentTicks Then
                        gauge.DrawLine(tickPen, CurrentTickPosition + HPanelRestMargin, PanelHStart, CurrentTickPosition + HPanelRestMargin, PanelHEnd)
                    Else
                        gauge.DrawLine(zonePen, CurrentTickPosition + HPanelRestMargin, PanelHStart, CurrentTickPosition + HPanelRestMargin, PanelHEnd)
                    End If
                End If

                ' Minor ticks fill the gap after each major tick, so none are drawn after the last
                ' one.
                If mySubticks > 0 And i < TickMarks Then

                    Dim SubticStart, SubticSpacing, SubticEnd, SubticLongEnd, SubTicOffset As Single
                    Dim SubTicIndex As Integer
                    Dim Drawtic As Boolean

                    SubticStart = PanelHStart
                    ' Minor ticks start where major ticks start and run part of the way towards
                    ' the tick end. For example, 29.6 to 36 at size 0.5 gives an end of 32.8.
                    If mySubTickSize = 0 Then
                        SubticEnd = PanelHStart - (PanelHStart - PanelHEnd) * 0.5
                        SubticLongEnd = PanelHStart - (PanelHStart - PanelHEnd) * 0.75
                    Else
                        SubticEnd = PanelHStart - (PanelHStart - PanelHEnd) * mySubTickSize
                    End If
                    ' For example, 16 pixels with 4 sub-ticks gives 4-pixel spacing.
                    SubticSpacing = HPanelMarkSize / mySubticks


                    ' Indices 0 and SubTicks would land on major ticks, so only the inner ones are
                    ' drawn. Four sub-ticks therefore give three minor lines.
                    For SubTicIndex = 1 To mySubticks - 1
                        SubTicOffset = CurrentTickPosition + (SubticSpacing * SubTicIndex)

                        ' Each minor tick's own value (major value plus its share of MarkSize) is
                        ' tested against the red zone, so the colour can change between two major
                        ' ticks.
                        Drawtic = (((MarkSize * i) + (SubTicIndex * (MarkSize / mySubticks))) < (myRedZone - myRangeOffset)) OrElse (myRedZone = 0)
                        If myRangeSign < 0 Then
                            Drawtic = ((myRange - ((MarkSize * i) + (SubTicIndex * (MarkSize / mySubticks)))) > (myRedZone - myRangeOffset)) OrElse (myRedZone = 0)
                        End If
                        Dim SubTicPen As New Pen(tickPen.Color, 1)
                        If Not Drawtic Then SubTicPen.Color = zonePen.Color
                        ' The longer middle mark appears only when SubTicks is even, because the
                        ' integer index must equal SubTicks/2 exactly. With 4, index 2 reaches
                        ' three quarters.
                        If mySubTickSize = 0 AndAlso SubTicIndex = SubTicks / 2 Then
                            gauge.DrawLine(SubTicPen, SubTicOffset + HPanelRestMargin, SubticStart, SubTicOffset + HPanelRestMargin, SubticLongEnd)
                        Else
                            gauge.DrawLine(SubTicPen, SubTicOffset + HPanelRestMargin, SubticStart, SubTicOffset + HPanelRestMargin, SubticEnd)
                        End If
                        SubTicPen.Dispose()
                    Next

                End If

                ' A stored TickTextTop of 1 hides all labels.
                If myTickTextTop < 1 Then


                    Dim TickNumericalValue As Integer
                    Dim TickNumericalPosition As Single
                    Dim textpoint As PointF

                    ' Assigning to an Integer rounds the label to a whole number. For a negative
                    ' range it is mirrored, so with Range -100 and offset 0 the labels run from
                    ' 100 on the left to 0 on the right.
                    TickNumericalValue = MarkSize * i + (myRangeOffset * myRangeSign)
                    If myRangeSign < 0 Then
                        TickNumericalValue = myRange - TickNumericalValue
                    End If
                    outText = TickNumericalValue.ToString
                    TextSize = gauge.MeasureString(outText, myTickTextFont)
                    ' Kept for the PointerEnd setter, which uses it when given 0.
                    TextHeight = TextSize.Height
                    TickNumericalPosition = VPanelRestMargin + VPanelUsable * myTickTextTop
                    textpoint = New PointF(CurrentTickPosition + HPanelRestMargin, TickNumericalPosition)
                    LabelFormat = New StringFormat()
                    ' The label is centred on its tick horizontally and hangs below the position.
                    LabelFormat.Alignment = StringAlignment.Center
                    LabelFormat.LineAlignment = StringAlignment.Near
                    ' Labels follow their tick's colour, with ForeColor for normal ticks and the
                    ' red zone colour otherwise.
                    If CurrentTicks Then
                        gauge.DrawString(outText, myTickTextFont, TextBrush, textpoint, LabelFormat)
                    Else
                        gauge.DrawString(outText, myTickTextFont, ZoneTextBrush, textpoint, LabelFormat)
                    End If

                End If

            Next

        Else

            ' In a vertical gauge the roles swap. The panel width fraction scales Height (the
            ' scale direction), the panel height fraction scales Width, and PanelTop offsets from
            ' the left.
            Dim VPanelMargin, RoofMargin, VPanelUsable, HPanelUsable, PanelVStart, PanelVEnd, VPanelMarkSize As Single

            VPanelMargin = Width * myPanelTop
            RoofMargin = (Height / 2) * (1 - myPanelWidth)
            VPanelUsable = Height * myPanelWidth
            HPanelUsable = Width * myPanelHeight
            PanelVStart = VPanelMargin + HPanelUsable * myTickStart
            PanelVEnd = VPanelMargin + HPanelUsable * myTickEnd
            VPanelMarkSize = myPanelWidth * Height / myTickMarks

            ' Label height is measured once from a single digit and used to centre every label on
            ' its tick.
            TextSize = gauge.MeasureString("0", myTickTextFont)
            TextHeight = TextSize.Height
            Dim i As Integer
            gauge.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

            For i = 0 To myTickMarks

                Dim CurrentTickPositionV As Single

                CurrentTickPositionV = VPanelMarkSize * i
                Dim CurrentTicks As Boolean

                ' Here True means red zone, the opposite of the horizontal branch. With a positive
                ' range the top tick stands for myRange, so high values sit at the top. For
                ' example, with Range 100 and RedZone 80, indices 0 to 2 (100, 90, 80) are red.
                CurrentTicks = (((MarkSize * i) <= (myRedZone - myRangeOffset)) AndAlso (myRedZone <> 0))
                If myRangeSign > 0 Then
                    CurrentTicks = (((myRange - (MarkSize * i)) >= (myRedZone - myRangeOffset)) AndAlso (myRedZone <> 0))
                End If

                If myTickWidth > 0 Then
                    If CurrentTicks Then
                        gauge.DrawLine(zonePen, PanelVStart, CurrentTickPositionV + RoofMargin, PanelVEnd, CurrentTickPositionV + RoofMargin)
                    Else
                        gauge.DrawLine(tickPen, PanelVStart, CurrentTickPositionV + RoofMargin, PanelVEnd, CurrentTickPositionV + RoofMargin)
                    End If
                End If

                ' As in the horizontal branch, minor ticks fill only the gaps below each major
                ' tick except the last.
                If mySubticks > 0 And i < TickMarks Then

                    Dim SubticStart, SubticSpacing, SubticEnd, SubticLongEnd, SubTicOffset As Single
                    Dim SubTicIndex As Integer
                    Dim Drawtic As Boolean

                    SubticStart = PanelVStart
                    If mySubTickSize = 0 Then
                        SubticEnd = PanelVStart - (PanelVStart - PanelVEnd) * 0.5
                        SubticLongEnd = PanelVStart - (PanelVStart - PanelVEnd) * 0.75
                    Else
                        SubticEnd = PanelVStart - (PanelVStart - PanelVEnd) * mySubTickSize
                    End If
                    SubticSpacing = VPanelMarkSize / mySubticks

                    For SubTicIndex = 1 To mySubticks - 1
                        SubTicOffset = CurrentTickPositionV + (SubticSpacing * SubTicIndex)

                        ' Uses the same inclusive comparisons as the major ticks, so a minor tick
                        ' exactly on the zone start is red.
                        Drawtic = (((MarkSize * i) + (SubTicIndex * (MarkSize / mySubticks))) <= (myRedZone - myRangeOffset)) AndAlso (myRedZone <> 0)
                        If myRangeSign > 0 Then
                            Drawtic = ((myRange - ((MarkSize * i) + (SubTicIndex * (MarkSize / mySubticks)))) >= (myRedZone - myRangeOffset)) AndAlso (myRedZone <> 0)
                        End If
                        Dim SubTicPen As New Pen(tickPen.Color, 1)
                        ' Drawtic True selects the zone colour, matching the inverted meaning in
                        ' this branch.
                        If Drawtic Then SubTicPen.Color = zonePen.Color
                        If mySubTickSize = 0 AndAlso SubTicIndex = SubTicks / 2 Then
                            gauge.DrawLine(SubTicPen, SubticStart, SubTicOffset + RoofMargin, SubticLongEnd, SubTicOffset + RoofMargin)
                        Else
                            gauge.DrawLine(SubTicPen, SubticStart, SubTicOffset + RoofMargin, SubticEnd, SubTicOffset + RoofMargin)
                        End If
                        SubTicPen.Dispose()
                    Next

                End If

                If myTickTextTop < 1 Then
                    Dim TickNumericalValue As Integer
                    Dim TickNumericalPosition As Single
                    Dim textpoint As PointF

                    ' For a positive range this gives myRange - MarkSize*i + offset, running from
                    ' high at the top down. For example, Range 100 and offset 20 give labels from
                    ' 120 down to 20.
                    TickNumericalValue = MarkSize * i - myRangeOffset * myRangeSign
                    If myRangeSign > 0 Then
                        TickNumericalValue = myRange - TickNumericalValue
                    End If
                    outText = TickNumericalValue.ToString
                    ' The label is raised by half its height so that it sits vertically centred on
                    ' the tick. Its left edge is at the TickTextTop position.
                    CurrentTickPositionV = CurrentTickPositionV - TextHeight / 2
                    TickNumericalPosition = VPanelMargin + HPanelUsable * myTickTextTop
                    textpoint = New PointF(TickNumericalPosition, CurrentTickPositionV + RoofMargin)
                    LabelFormat = New StringFormat()
                    LabelFormat.LineAlignment = StringAlignment.Near
                    If CurrentTicks Then
                        gauge.DrawString(outText, myTickTextFont, ZoneTextBrush, textpoint, LabelFormat)
                    Else
                        gauge.DrawString(outText, myTickTextFont, TextBrush, textpoint, LabelFormat)
                    End If
                End If
            Next

        End If

        ' The border is drawn last so that it lies over the shading and the ticks near the edges.
        If myBorderStyle = BorderType.Thin Then
            gauge.DrawRectangle(New Pen(myBackSecondaryColor, -1), New Rectangle(1, 1, Width - 2, Height - 2))
        ElseIf myBorderStyle = BorderType.Thick Then
            gauge.DrawRectangle(New Pen(myBackSecondaryColor, 3), New Rectangle(1, 1, Width - 3, Height - 3))
        End If
        gauge.Dispose()

        ' Invalidate plus the base Refresh makes the control repaint now, so OnPaint draws the new
        ' buffer.
        Invalidate()
        MyBase.Refresh()
    End Sub


#End Region

#Region "draw it on the screen"
    ''' <summary>
    ''' Copies the buffer, then draws only what depends on Value and the pointer or caption
    ''' settings.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim gauge As Graphics
        gauge = e.Graphics
        Dim PointerStartPosition, PointerEndPosition, PointerPosition As Single

        Dim outText As String
        Dim TextSize As SizeF
        Dim TextBrush As Brush
        Dim TextLoc As PointF

        TextBrush = New SolidBrush(Me.ForeColor)

        ' Before Refresh has produced a buffer, nothing is painted at all, not even the caption.
        If Buffer Is Nothing Then Exit Sub
        gauge.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        gauge.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.Half
        gauge.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
        gauge.DrawImage(Buffer, 0, 0)

        Dim RealValue As Single
        Dim HPanelRestMargin, VPanelRestMargin As Single

        ' RealValue is the distance from the scale origin in value units. OnPaint does not clamp
        ' it, so values outside the range move the pointer past the panel.
        RealValue = myValue - myRangeOffset


        If myStyle = StripGaugeStyle.Horizontal Then

            ' A negative range measures from the far end. For example, Range -100 with Value 100
            ' gives RealValue 0, at the left edge.
            If myRangeSign < 0 Then RealValue = myRange - myValue + myRangeOffset

            HPanelRestMargin = (Width / 2) * (1 - myPanelWidth)
            VPanelRestMargin = Height * myPanelTop

            PointerStartPosition = VPanelRestMargin + myPanelHeight * Height * myPointerStart
            PointerEndPosition = VPanelRestMargin + myPanelHeight * Height * myPointerEnd

            ' For example, Width 200, panel 80%, Range 100 and Value 25 give 20 + 160/100*25 = 60.
            PointerPosition = HPanelRestMargin + myPanelWidth * Width / myRange * RealValue

        Else

            ' A positive range is flipped so that high values sit near the top. For example,
            ' Height 200 and Value 25 give RealValue 75 and position 20 + 1.6*75 = 140.
            If myRangeSign > 0 Then RealValue = myRange - myValue + myRangeOffset


            HPanelRestMargin = Width * myPanelTop
            VPanelRestMargin = (Height / 2) * (1 - myPanelWidth)

            PointerStartPosition = HPanelRestMargin + myPanelHeight * Width * myPointerStart
            PointerEndPosition = HPanelRestMargin + myPanelHeight * Width * myPointerEnd

            PointerPosition = VPanelRestMargin + myPanelWidth * Height / myRange * RealValue
        End If


        If myPointerStyle = PointerStyleType.Line Then

            If myPointerWidth > 0 Then
                If myStyle = StripGaugeStyle.Horizontal Then
                    gauge.DrawLine(PointerPen, PointerPosition, PointerStartPosition, PointerPosition, PointerEndPosition)
                Else
                    gauge.DrawLine(PointerPen, PointerStartPosition, PointerPosition, PointerEndPosition, PointerPosition)
                End If
            End If

        ElseIf myPointerStyle = PointerStyleType.Bitmap Then

            ' Smoothing is turned off for bitmap pointers.
            gauge.SmoothingMode = Drawing.Drawing2D.SmoothingMode.None
            If Not myPointerBitMap Is Nothing Then
                If myStyle = StripGaugeStyle.Horizontal Then
                    ' The image is stretched to PointerWidth along the scale, centred on the
                    ' value, and spans the pointer start and end across it.
                    Dim destRect As Rectangle = New Rectangle(PointerPosition - myPointerWidth / 2, PointerStartPosition, myPointerWidth, PointerEndPosition - PointerStartPosition)
                    gauge.DrawImage(myPointerBitMap, destRect)
                Else
                    ' The three points give the destination's upper-left, upper-right and
                    ' lower-left corners. The image is turned a quarter turn so that its top edge
                    ' lies on the PointerStart line and its width runs along the scale.
                    gauge.DrawImage(myPointerBitMap, New Point() {New Point(PointerStartPosition, PointerPosition + myPointerWidth / 2), New Point(PointerStartPosition, PointerPosition - myPointerWidth / 2), New Point(PointerEndPosition, PointerPosition + myPointerWidth / 2)})
                End If
            End If

        ElseIf myPointerStyle = PointerStyleType.Band Then

            ' The band always grows from the end of the scale that stands for the low values. That
            ' is the left side for a positive horizontal range and the right side for a negative
            ' one. Rectangle coordinates are rounded to integers.
            Dim BandPath As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
            If myStyle = StripGaugeStyle.Horizontal Then
                If myRangeSign > 0 Then
                    BandPath.AddRectangle(New Rectangle(HPanelRestMargin, PointerStartPosition, PointerPosition - HPanelRestMargin, PointerEndPosition - PointerStartPosition))
                Else
                    BandPath.AddRectangle(New Rectangle(PointerPosition, PointerStartPosition, HPanelRestMargin + myPanelWidth * Width - PointerPosition, PointerEndPosition - PointerStartPosition))
                End If
            Else
                ' In a vertical gauge a negative range fills from the panel top down to the
                ' pointer. A positive range fills from the pointer down to the panel bottom.
                If myRangeSign < 0 Then
                    BandPath.AddRectangle(New Rectangle(PointerStartPosition, VPanelRestMargin, PointerEndPosition - PointerStartPosition, PointerPosition - VPanelRestMargin))
                Else
                    BandPath.AddRectangle(New Rectangle(PointerStartPosition, PointerPosition, PointerEndPosition - PointerStartPosition, VPanelRestMargin + myPanelWidth * Height - PointerPosition))
                End If
            End If
            ' FillBrush takes its colour from PointerColor.
            gauge.FillPath(FillBrush, BandPath)
            BandPath.Dispose()

        ElseIf myPointerStyle = PointerStyleType.Pattern Then

            ' Same geometry as Band, filled with the hatch brush built from PointerPattern and the
            ' two pointer colours.
            Dim BandPath As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath

            If myStyle = StripGaugeStyle.Horizontal Then
                If myRangeSign > 0 Then
                    BandPath.AddRectangle(New Rectangle(HPanelRestMargin, PointerStartPosition, PointerPosition - HPanelRestMargin, PointerEndPosition - PointerStartPosition))
                Else
                    BandPath.AddRectangle(New Rectangle(PointerPosition, PointerStartPosition, HPanelRestMargin + myPanelWidth * Width - PointerPosition, PointerEndPosition - PointerStartPosition))
                End If
            Else
                If myRangeSign < 0 Then
                    BandPath.AddRectangle(New Rectangle(PointerStartPosition, VPanelRestMargin, PointerEndPosition - PointerStartPosition, PointerPosition - VPanelRestMargin))
                Else
                    BandPath.AddRectangle(New Rectangle(PointerStartPosition, PointerPosition, PointerEndPosition - PointerStartPosition, VPanelRestMargin + myPanelWidth * Height - PointerPosition))
                End If
            End If
            gauge.FillPath(PatternBrush, BandPath)
            BandPath.Dispose()

        ElseIf myPointerStyle = PointerStyleType.ShadingHorizontal Then

            ' The gradient runs along the scale in both gauge styles. The colour order depends on
            ' the sign, so that the pointer colour stays consistent relative to the value end.
            Dim BandPath As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
            Dim FirstColor, SecondColor As Color

            If myStyle = StripGaugeStyle.Horizontal Then

                If myRangeSign > 0 Then
                    BandPath.AddRectangle(New Rectangle(HPanelRestMargin, PointerStartPosition, PointerPosition - HPanelRestMargin, PointerEndPosition - PointerStartPosition))
                    FirstColor = myPointerColor2
                    SecondColor = myPointerColor
                Else
                    BandPath.AddRectangle(New Rectangle(PointerPosition, PointerStartPosition, HPanelRestMargin + myPanelWidth * Width - PointerPosition, PointerEndPosition - PointerStartPosition))
                    FirstColor = myPointerColor
                    SecondColor = myPointerColor2
                End If
                Dim BandBounds As RectangleF
                BandBounds = BandPath.GetBounds()
                ' A band whose bounds are all zero is not filled, since a gradient brush cannot be
                ' built over an empty rectangle.
                If Not BandBounds.Equals(RectangleF.Empty) Then
                    Dim ShadingBrush As New Drawing2D.LinearGradientBrush(BandBounds, FirstColor, SecondColor, Drawing2D.LinearGradientMode.Horizontal)
                    ' The bell peaks the ending colour at the focus fraction of the band, with
                    ' BrScale as its strength. For example, width 2 gives focus 1 - 0.25 = 0.75
                    ' and scale 1.
                    ShadingBrush.SetSigmaBellShape(1 - BrFocus, BrScale)
                    gauge.FillPath(ShadingBrush, BandPath)
                    ShadingBrush.Dispose()
                End If

            Else

                If myRangeSign < 0 Then
                    BandPath.AddRectangle(New Rectangle(PointerStartPosition, VPanelRestMargin, PointerEndPosition - PointerStartPosition, PointerPosition - VPanelRestMargin))
                    FirstColor = myPointerColor
                    SecondColor = myPointerColor2
                Else
                    BandPath.AddRectangle(New Rectangle(PointerStartPosition, PointerPosition, PointerEndPosition - PointerStartPosition, VPanelRestMargin + myPanelWidth * Height - PointerPosition))
                    FirstColor = myPointerColor2
                    SecondColor = myPointerColor
                End If
                Dim BandBounds As RectangleF
                BandBounds = BandPath.GetBounds()
                If Not BandBounds.Equals(RectangleF.Empty) Then
                    Dim ShadingBrush As New Drawing2D.LinearGradientBrush(BandBounds, FirstColor, SecondColor, Drawing2D.LinearGradientMode.Vertical)
                    ' This branch passes BrFocus directly rather than 1 - BrFocus.
                    ShadingBrush.SetSigmaBellShape(BrFocus, BrScale)
                    gauge.FillPath(ShadingBrush, BandPath)
                    ShadingBrush.Dispose()
                End If
            End If
            BandPath.Dispose()

        ElseIf myPointerStyle = PointerStyleType.ShadingVertical Then

            ' The gradient runs across the scale: vertically in a horizontal gauge and
            ' horizontally in a vertical one.
            Dim BandPath As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
            Dim FirstColor, SecondColor As Color

            If myStyle = StripGaugeStyle.Horizontal Then

                FirstColor = myPointerColor2
                SecondColor = myPointerColor

                If myRangeSign > 0 Then
                    BandPath.AddRectangle(New Rectangle(HPanelRestMargin, PointerStartPosition, PointerPosition - HPanelRestMargin, PointerEndPosition - PointerStartPosition))
                Else
                    BandPath.AddRectangle(New Rectangle(PointerPosition, PointerStartPosition, HPanelRestMargin + myPanelWidth * Width - PointerPosition, PointerEndPosition - PointerStartPosition))
                End If
                Dim BandBounds As RectangleF
                BandBounds = BandPath.GetBounds()
                If Not BandBounds.Equals(RectangleF.Empty) Then
                    Dim ShadingBrush As New Drawing2D.LinearGradientBrush(BandBounds, FirstColor, SecondColor, Drawing2D.LinearGradientMode.Vertical)
                    ShadingBrush.SetSigmaBellShape(1 - BrFocus, BrScale)
                    gauge.FillPath(ShadingBrush, BandPath)
                    ShadingBrush.Dispose()
                End If

            Else

                FirstColor = myPointerColor2
                SecondColor = myPointerColor

                If myRangeSign < 0 Then
                    BandPath.AddRectangle(New Rectangle(PointerStartPosition, VPanelRestMargin, PointerEndPosition - PointerStartPosition, PointerPosition - VPanelRestMargin))
                Else
                    BandPath.AddRectangle(New Rectangle(PointerStartPosition, PointerPosition, PointerEndPosition - PointerStartPosition, VPanelRestMargin + myPanelWidth * Height - PointerPosition))
                End If
                Dim BandBounds As RectangleF
                BandBounds = BandPath.GetBounds()
                If Not BandBounds.Equals(RectangleF.Empty) Then
                    Dim ShadingBrush As New Drawing2D.LinearGradientBrush(BandBounds, FirstColor, SecondColor, Drawing2D.LinearGradientMode.Horizontal)
                    ShadingBrush.SetSigmaBellShape(1 - BrFocus, BrScale)
                    gauge.FillPath(ShadingBrush, BandPath)
                    ShadingBrush.Dispose()
                End If

            End If
            BandPath.Dispose()

        End If


        ' The caption uses the control's Font rather than TickTextFont.
        If myTextValue Then
            outText = myValue.ToString
        Else
            outText = Me.Text
        End If
        TextSize = gauge.MeasureString(outText, Me.Font)

        If myStyle = StripGaugeStyle.Horizontal Then

            ' Centred horizontally, with its top edge at the TextTop fraction of the control's
            ' height.
            TextLoc = New PointF(Width / 2 - TextSize.Width / 2, Height * myTextTop)
            gauge.DrawString(outText, Me.Font, TextBrush, TextLoc)

        Else

            ' A numeric value is drawn upright and centred vertically. Other text is rotated to
            ' read upwards.
            If myTextValue Then
                TextLoc = New PointF(Width * myTextTop, Height / 2 - TextSize.Height / 2)
            Else
                ' The start point is moved down by half the text width. After the 270-degree turn
                ' about that point, the text runs upwards and ends up centred vertically.
                TextLoc = New PointF(Width * myTextTop, Height / 2 + TextSize.Width / 2)
                Dim m As New Drawing.Drawing2D.Matrix()
                m.RotateAt(270, TextLoc)
                ' The transform is left set, which is safe only because this is the last drawing
                ' call in the paint.
                gauge.Transform = m
            End If

            gauge.DrawString(outText, Me.Font, TextBrush, TextLoc)

        End If
        TextBrush.Dispose()

    End Sub

    ''' <summary>
    ''' The buffer is rebuilt only once one already exists, so the first build must come from a
    ''' setter that calls Refresh.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        If Not Buffer Is Nothing Then
            Refresh()
        End If
        MyBase.OnResize(e)
    End Sub
#End Region

End Class
