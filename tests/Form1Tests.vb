<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    <Fact>
    Public Sub LoadListsTheSerialPorts()
        Using panel As New USB_RLY16.Form1
            panel.Show()
            Assert.Equal("TSIR34x", panel.Text)
            Dim ports = Bench.Control(Of ComboBox)(panel, "ComboBoxPortSelect")
            ' The comparison is element by element, so the combo box must list the names in the
            ' order GetPortNames gives.
            Assert.Equal(SerialPort.GetPortNames(), ports.Items.Cast(Of String)().ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub PickingThePortShowsTheBoard()
        ' The board answers the coil query with 125 tenths of a volt, shown as 12.5 V, and
        ' firmware byte 23 as V2r3; it starts in mode &H42, shown as Manual.
        Using bench As New Bench("coil=125", "fw=23")
            Dim panel = bench.Connect()
            Assert.Equal("12.5 V", Bench.Control(Of Label)(panel, "LabelCoilVolValue").Text)
            Assert.Equal("Manual", Bench.Control(Of ComboBox)(panel, "ComboBoxMode").Text)
            Assert.Equal("V2r3", Bench.Control(Of Label)(panel, "LabelFWVerValue").Text)
        End Using
    End Sub

    <Fact>
    Public Sub AFirmwareReplyCutShortIsReported()
        ' With fw empty the board sends the module id alone, one byte short. The panel's message
        ' box is modal, but timer ticks still arrive in its message loop, so each tick closes and
        ' counts any modal form and Connect can return.
        Using bench As New Bench("coil=125", "fw="), closer As New Timer With {.Interval = 50, .Enabled = True}
            Dim boxes = 0
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Modal).ToArray()
                                            boxes += 1
                                            box.Close()
                                        Next
                                    End Sub
            Dim panel = bench.Connect()
            ' Exactly one box must appear, the coil reading must still show, and the firmware
            ' label keeps its text.
            Assert.Equal(1, boxes)
            Assert.Equal("12.5 V", Bench.Control(Of Label)(panel, "LabelCoilVolValue").Text)
            Assert.Equal("FWVerValue", Bench.Control(Of Label)(panel, "LabelFWVerValue").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EachRelayButtonTogglesItsRelay()
        Using bench As New Bench()
            Dim panel = bench.Connect()
            For n = 1 To 8
                ' For n = 3 this builds 00100000; the second click must clear it, so each button
                ' toggles its relay.
                Bench.ClickAndExpectRelays(panel, "ButtonRelay" & n, "00000000".Remove(n - 1, 1).Insert(n - 1, "1"))
                Bench.ClickAndExpectRelays(panel, "ButtonRelay" & n, "00000000")
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AllOnAndAllOff()
        Using bench As New Bench()
            Dim panel = bench.Connect()
            Bench.ClickAndExpectRelays(panel, "ButtonAllOn", "11111111")
            Bench.ClickAndExpectRelays(panel, "ButtonAllOff", "00000000")
        End Using
    End Sub

    <Fact>
    Public Sub PatternButtonsSetTheRelays()
        Using bench As New Bench()
            Dim panel = bench.Connect()
            ' Button names read with relay 8 first, while Relays lists relay 1 first, so 01010101
            ' means relays 1, 3, 5 and 7.
            Bench.ClickAndExpectRelays(panel, "Button01010101", "10101010")
            Bench.ClickAndExpectRelays(panel, "Button10101010", "01010101")
        End Using
    End Sub

    <Fact>
    Public Sub InputsOnTogetherShowTogether()
        ' Inputs 5 is binary 101, bits 0 and 2, so RadioButton1 and RadioButton3 must be checked
        ' together once polling brings it in.
        Using bench As New Bench("inputs=5")
            Dim panel = bench.Connect()
            Dim inputs = Function() String.Concat(Enumerable.Range(1, 8).Select(
                Function(n) If(Bench.Control(Of RadioButton)(panel, "RadioButton" & n).Checked, "1", "0")))
            Bench.PumpUntil(Function() inputs() = "10100000")
            Assert.Equal("10100000", inputs())
        End Using
    End Sub

    <Fact>
    Public Sub PollingGoesOnWhenTheBoardIsPulledOut()
        Using bench As New Bench()
            Dim panel = bench.Connect()
            bench.PullOut()
            ' A second of pumping lets the panel's timers poll a port that no longer answers.
            Dim later = Now.AddSeconds(1)
            Bench.PumpUntil(Function() Now > later)
            Assert.True(panel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAModeSetsTheBoards()
        Using bench As New Bench()
            ' Each Connect opens a fresh panel that reads the mode back from the board, so the
            ' board must keep the mode the earlier panel set.
            Bench.Control(Of ComboBox)(bench.Connect(), "ComboBoxMode").SelectedItem = "Auto"
            Assert.Equal("Auto", Bench.Control(Of ComboBox)(bench.Connect(), "ComboBoxMode").Text)
            Bench.Control(Of ComboBox)(bench.Connect(), "ComboBoxMode").SelectedItem = "Manual"
            Assert.Equal("Manual", Bench.Control(Of ComboBox)(bench.Connect(), "ComboBoxMode").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SensorReadingsShowWithTheirUnits()
        Using bench As New Bench("temp=21.5", "humid=40", "light=300")
            Dim panel = bench.Connect()
            Dim light = Bench.Control(Of Label)(panel, "LabelLightValue")
            ' Only light is waited for; temperature and humidity are then expected shown, with ℃
            ' and %RH appended.
            Bench.PumpUntil(Function() light.Text = "300 lx")
            Assert.Equal("21.5 ℃", Bench.Control(Of Label)(panel, "LabelTemperatureValue").Text)
            Assert.Equal("40 %RH", Bench.Control(Of Label)(panel, "LabelHumidityValue").Text)
            Assert.Equal("300 lx", light.Text)
        End Using
    End Sub

End Class
