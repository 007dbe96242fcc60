Imports StripGaugeTest
Imports Gauge = StripGauge.StripGauge

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    ''' <summary>Makes and shows Form1 as the program does, so that Form1_Load runs.</summary>
    Private Shared Function Open() As Form1
        Dim f As New Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function List(f As Form1, name As String) As ComboBox
        Return CType(f.Controls(name), ComboBox)
    End Function

    <Fact>
    Public Sub P1_StartFillsEveryListAndDrawsBothGauges()
        Using f = Open()
            Assert.Equal("StripGauge Test", f.Text)
            Assert.Equal(Gauge.StripGaugeStyle.Horizontal, f.StripGauge1.GaugeStyle)
            Assert.Equal(Gauge.StripGaugeStyle.Vertical, f.StripGauge2.GaugeStyle)
            Assert.Equal(6, List(f, "lbxPointerStyle").Items.Count)
            Assert.Equal(11, List(f, "lbxShading").Items.Count)
            Assert.Equal(3, List(f, "lbxBorderStyle").Items.Count)
            Assert.Equal(StripGaugeTest.My.MySettings.Default.PointerStyle.ToString, List(f, "lbxPointerStyle").Text)
            Assert.Equal(f.StripGauge1.PointerPattern.ToString, List(f, "lbxPatternStyle").Text)
            Assert.Equal("Flat", List(f, "lbxPointerEndCap").Text)
            Assert.Equal(StripGaugeTest.My.MySettings.Default.Shading.ToString, List(f, "lbxShading").Text)
            Assert.Equal(StripGaugeTest.My.MySettings.Default.BorderStyle.ToString, List(f, "lbxBorderStyle").Text)
            Assert.Equal(100, f.StripGauge1.Range)
            Assert.Equal(Color.MediumBlue.ToArgb, f.StripGauge1.TickColor.ToArgb)
            Assert.Equal(Color.MediumBlue.ToArgb, f.cmdTickColor.FlatAppearance.BorderColor.ToArgb)
            Assert.Equal("10", f.Controls("TxtValue").Text)
            Assert.Equal(f.StripGauge1.Font, f.StripGauge2.Font)
            Using bmp As New Bitmap(f.StripGauge1.Width, f.StripGauge1.Height)
                f.StripGauge1.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                ' The tick at 0 stands 10% of the width in, on the tick row.
                Assert.Equal(Color.MediumBlue.ToArgb, bmp.GetPixel(CInt(f.StripGauge1.Width * 0.1), 76).ToArgb)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub P12_ClosingSavesTheSettingsThatTheNextStartReads()
        Dim settings = StripGaugeTest.My.MySettings.Default
        Using f = Open()
            settings.BorderStyle = Gauge.BorderType.Thick
            settings.Shading = Gauge.ShadingType.CenterRoll
            f.Close()
        End Using
        settings.BorderStyle = Gauge.BorderType.None
        settings.Reload()
        Try
            Assert.Equal(Gauge.BorderType.Thick, settings.BorderStyle)
            Using f = Open()
                Assert.Equal(Gauge.BorderType.Thick, f.StripGauge1.BorderStyle)
                Assert.Equal("CenterRoll", List(f, "lbxShading").Text)
            End Using
        Finally
            settings.Reset()
        End Try
    End Sub
End Class
