<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    <Fact>
    Public Sub LoadListsTheSerialPorts()
        Using panel As New USB_RLY16.Form1
            panel.Show()
            Assert.Equal("TSIR34x", panel.Text)
            Dim ports = CType(panel.Controls("ComboBoxPortSelect"), ComboBox)
            Assert.Equal(SerialPort.GetPortNames(), ports.Items.Cast(Of String)().ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub PickingThePortShowsTheBoard()
        Using bench As New Bench("coil=125", "fw=23")
            Dim panel = bench.Connect()
            Assert.Equal("12.5 V", Bench.Control(Of Label)(panel, "LabelCoilVolValue").Text)
            Assert.Equal("Manual", Bench.Control(Of ComboBox)(panel, "ComboBox1").Text)
            Assert.Equal("V2.3r3", Bench.Control(Of Label)(panel, "LabelFWVerValue").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EachRelayButtonTogglesItsRelay()
        Using bench As New Bench()
            Dim panel = bench.Connect()
            Bench.PumpUntil(Function() Bench.Relays(panel) = "00000000")
            For n = 1 To 8
                Dim button = Bench.Control(Of Button)(panel, "ButtonRelay" & n)
                Dim expected = "00000000".Remove(n - 1, 1).Insert(n - 1, "1")
                button.PerformClick()
                Bench.PumpUntil(Function() Bench.Relays(panel) = expected)
                Assert.Equal(expected, Bench.Relays(panel))
                button.PerformClick()
                Bench.PumpUntil(Function() Bench.Relays(panel) = "00000000")
                Assert.Equal("00000000", Bench.Relays(panel))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AllOnAndAllOff()
        Using bench As New Bench()
            Dim panel = bench.Connect()
            Bench.Control(Of Button)(panel, "ButtonAllOn").PerformClick()
            Bench.PumpUntil(Function() Bench.Relays(panel) = "11111111")
            Assert.Equal("11111111", Bench.Relays(panel))
            Bench.Control(Of Button)(panel, "ButtonAllOff").PerformClick()
            Bench.PumpUntil(Function() Bench.Relays(panel) = "00000000")
            Assert.Equal("00000000", Bench.Relays(panel))
        End Using
    End Sub

    <Fact>
    Public Sub PatternButtonsSetTheRelays()
        Using bench As New Bench()
            Dim panel = bench.Connect()
            Bench.Control(Of Button)(panel, "Button01010101").PerformClick()
            Bench.PumpUntil(Function() Bench.Relays(panel) = "10101010")
            Assert.Equal("10101010", Bench.Relays(panel))
            Bench.Control(Of Button)(panel, "Button10101010").PerformClick()
            Bench.PumpUntil(Function() Bench.Relays(panel) = "01010101")
            Assert.Equal("01010101", Bench.Relays(panel))
        End Using
    End Sub

    <Fact>
    Public Sub InputsOnTogetherShowTogether()
        Using bench As New Bench("inputs=5")
            Dim panel = bench.Connect()
            Dim inputs = Function() String.Concat(Enumerable.Range(1, 8).Select(
                Function(n) If(Bench.Control(Of RadioButton)(panel, "RadioButton" & n).Checked, "1", "0")))
            Bench.PumpUntil(Function() inputs() = "10100000")
            Assert.Equal("10100000", inputs())
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAModeSetsTheBoards()
        Using bench As New Bench()
            Bench.Control(Of ComboBox)(bench.Connect(), "ComboBox1").SelectedItem = "Auto"
            Assert.Equal("Auto", Bench.Control(Of ComboBox)(bench.Connect(), "ComboBox1").Text)
            Bench.Control(Of ComboBox)(bench.Connect(), "ComboBox1").SelectedItem = "Manual"
            Assert.Equal("Manual", Bench.Control(Of ComboBox)(bench.Connect(), "ComboBox1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SensorReadingsShowWithTheirUnits()
        Using bench As New Bench("temp=21.5", "humid=40", "light=300")
            Dim panel = bench.Connect()
            Dim light = Bench.Control(Of Label)(panel, "LabelLightValue")
            Bench.PumpUntil(Function() light.Text = "300 lx")
            Assert.Equal("21.5 ℃", Bench.Control(Of Label)(panel, "LabelTemperatureValue").Text)
            Assert.Equal("40 %RH", Bench.Control(Of Label)(panel, "LabelHumidityValue").Text)
            Assert.Equal("300 lx", light.Text)
        End Using
    End Sub

End Class
