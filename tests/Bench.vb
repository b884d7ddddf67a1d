''' <summary>
''' The stand-in board, started on its own port with the readings a test names, and panels that
''' connect to it as a user does: shown, then the port picked in ComboBoxPortSelect.
''' </summary>
Friend Class Bench
    Implements IDisposable

    Public Const Port As String = "/dev/ttyUSB9"
    ReadOnly board As Process
    ReadOnly panels As New List(Of USB_RLY16.Form1)

    Public Sub New(ParamArray readings As String())
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RelayBoard.exe")
        board = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & Port & " " & String.Join(" ", readings)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        board.StandardOutput.ReadLine()
    End Sub

    Public Function Connect() As USB_RLY16.Form1
        Dim panel As New USB_RLY16.Form1
        panels.Add(panel)
        panel.Show()
        Control(Of ComboBox)(panel, "ComboBoxPortSelect").SelectedItem = Port
        Return panel
    End Function

    Public Shared Function Control(Of T As Control)(panel As Form, name As String) As T
        Return CType(panel.Controls(name), T)
    End Function

    ''' <summary>Clicks the named button, then lets the panel poll until its relay buttons show the states expected.</summary>
    Public Shared Sub ClickAndExpectRelays(panel As Form, button As String, expected As String)
        Control(Of Button)(panel, button).PerformClick()
        PumpUntil(Function() Relays(panel) = expected)
        Assert.Equal(expected, Relays(panel))
    End Sub

    ''' <summary>The relay buttons, "1" for red and "0" for white, relay 1 first.</summary>
    Public Shared Function Relays(panel As Form) As String
        Return String.Concat(Enumerable.Range(1, 8).Select(Function(n) Control(Of Button)(panel, "ButtonRelay" & n).BackColor).Select(
            Function(shown) If(shown = Color.Red, "1", If(shown = Color.White, "0", "?"))))
    End Function

    ''' <summary>Lets the panels' timers run until the condition holds, or five seconds pass.</summary>
    Public Shared Sub PumpUntil(condition As Func(Of Boolean))
        Dim deadline = Now.AddSeconds(5)
        While Not condition() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Stops the board, as when its cable is pulled out; the port's link stays.</summary>
    Public Sub PullOut()
        board.Kill()
        board.WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        panels.ForEach(Sub(panel) panel.Dispose())
        If Not board.HasExited Then PullOut()
        File.Delete(Port)
    End Sub

End Class
