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

End Class
