' Drives a serial relay board from a Windows Forms window. Choosing a port opens it and reads the
' coil voltage, working mode and firmware version once. After that, Timer1 polls the input and
' relay bitmasks, and Timer2 reads temperature, humidity and light as text lines. Every exchange
' writes a one- or two-byte command from the shared SerBuf, and each query reads its reply back
' into that same buffer. The relay, pattern and mode controls only write commands; their visible
' effect appears after the next Timer1 poll recolors the buttons. Failed reads end in Catch blocks
' that leave the controls at their last values.
Imports System.IO.Ports
Public Class Form1

    ''' <summary>
    ''' Starts as an unopened SerialPort, so every IsOpen check is False until a port is chosen; it
    ''' is then replaced by the object OpenSerialPort returns.
    ''' </summary>
    Dim USB_PORT As New SerialPort
    ''' <summary>
    ''' Holds 11 bytes, shared by all handlers: each one overwrites the bytes it sends before
    ''' writing, and replies land in the same buffer.
    ''' </summary>
    Dim SerBuf(10) As Byte
    ''' <summary>
    ''' Last relay bitmask read by Timer1, with bit 0 for relay 1 up to bit 7 for relay 8; the relay
    ''' buttons use it to choose between their two commands.
    ''' </summary>
    Dim relay_states As Byte
    Dim input_states As Byte
    'EP2 Serial Cmdset
    Const GET_COIL_VOL As Byte = &H5D
    Const GET_TEMP_F As Byte = &H62
    Const GET_LIGHT As Byte = &H90
    Const GET_HUMID As Byte = &H91
    Const GET_FM_VER As Byte = &H5A

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        For Each s In My.Computer.Ports.SerialPortNames
            ComboBoxPortSelect.Items.Add(s)
        Next
    End Sub

    ''' <summary>
    ''' Closes any port already open before opening the selected one, so switching ports in the box
    ''' never leaves two handles open.
    ''' </summary>
    Private Sub ComboBoxPortSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPortSelect.SelectedIndexChanged

        If USB_PORT.IsOpen = True Then
            USB_PORT.Close()
        End If

        Try

            ' The baud rate, parity, 8 data bits and two stop bits must match the board. If
            ' opening fails, the handler returns and USB_PORT keeps the previous, now closed,
            ' port.
            USB_PORT = My.Computer.Ports.OpenSerialPort(ComboBoxPortSelect.Text, 9600, Parity.None, 8, StopBits.Two)

        Catch
            MessageBox.Show("ERROR NO RELAY MODULE FOUND")
            Exit Sub
        End Try
        ' Each Read below throws TimeoutException if no byte arrives within 100 ms. The same limit
        ' applies to ReadLine in Timer2_Tick.
        USB_PORT.ReadTimeout = 100
        'readseril
        Try
            'Read COIL VOL
            SerBuf(0) = GET_COIL_VOL
            USB_PORT.Write(SerBuf, 0, 1)
            USB_PORT.Read(SerBuf, 0, 1)
            ' The reply byte is tenths of a volt, and the / operator gives a Double: 120 shows "12
            ' V" and 125 shows "12.5 V".
            LabelCoilVolValue.Text = SerBuf(0) / 10 & " V"

            'Read working mode
            SerBuf(0) = &H43
            USB_PORT.Write(SerBuf, 0, 1)
            USB_PORT.Read(SerBuf, 0, 1)
            ' Any reply other than these two values leaves the mode box text unchanged.
            If SerBuf(0) = &H41 Then
                ComboBoxMode.Text = "Auto"
            End If
            If SerBuf(0) = &H42 Then
                ComboBoxMode.Text = "Manual"
            End If

            'Read FW version
            SerBuf(0) = GET_FM_VER
            USB_PORT.Write(SerBuf, 0, 1)

            ' Spins until two bytes are buffered; if they take longer than ReadTimeout, it throws
            ' into the Catch below.
            Dim deadline As Date = Now.AddMilliseconds(USB_PORT.ReadTimeout)
            While (USB_PORT.BytesToRead < 2)
                If Now > deadline Then Throw New TimeoutException()
            End While
            ' The loop above has already confirmed two bytes are buffered, so this Read returns
            ' both at once instead of possibly returning only the first.
            USB_PORT.Read(SerBuf, 0, 2)
            ' Only the second reply byte is used. For 23: 23 \ 10 = 2 and 23 Mod 10 = 3, giving
            ' "V2r3".
            LabelFWVerValue.Text = "V" & SerBuf(1) \ 10 & "r" & SerBuf(1) Mod 10


        Catch ex As Exception
            ' Closing on any failure makes the IsOpen checks in the timer and button handlers skip
            ' the board until another port is selected.
            USB_PORT.Close()
            MessageBox.Show("ERROR NO RELAY MODULE FOUND")

        End Try

    End Sub


    Private Sub READUSBRLY16(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' With no open port the whole poll is skipped, so the radio buttons and relay colors keep
        ' whatever they last showed.
        If USB_PORT.IsOpen Then

            'TEST INPUT N
            Try
                ' Drop leftover bytes, such as late sensor text, so the next byte read is the reply
                ' to this command. Inside the Try, as a board pulled out makes it throw.
                USB_PORT.DiscardInBuffer()

                SerBuf(0) = &H4E
                USB_PORT.Write(SerBuf, 0, 1)
                USB_PORT.Read(SerBuf, 0, 1)

                ' Each bit drives one radio button, bit 0 for RadioButton1 up to bit 7 for
                ' RadioButton8. For example, a reply of &H05 checks buttons 1 and 3 and clears the
                ' rest.
                input_states = (SerBuf(0))
                If (input_states And &H1) <> 0 Then
                    RadioButton1.Checked = True
                Else
                    RadioButton1.Checked = False
                End If

                If (input_states And &H2) <> 0 Then
                    RadioButton2.Checked = True
                Else
                    RadioButton2.Checked = False
                End If
                If (input_states And &H4) <> 0 Then
                    RadioButton3.Checked = True
                Else
                    RadioButton3.Checked = False
                End If
                If (input_states And &H8) <> 0 Then
                    RadioButton4.Checked = True
                Else
                    RadioButton4.Checked = False
                End If
                If (input_states And &H10) <> 0 Then
                    RadioButton5.Checked = True
                Else
                    RadioButton5.Checked = False
                End If
                If (input_states And &H20) <> 0 Then
                    RadioButton6.Checked = True
                Else
                    RadioButton6.Checked = False
                End If
                If (input_states And &H40) <> 0 Then
                    RadioButton7.Checked = True
                Else
                    RadioButton7.Checked = False
                End If
                If (input_states And &H80) <> 0 Then
                    RadioButton8.Checked = True
                Else
                    RadioButton8.Checked = False
                End If
            Catch ex As Exception

            End Try


            'TEST RELAY
            Try
                ' Clears anything left from the input query so the single byte read next belongs
                ' to this relay query.
                USB_PORT.DiscardInBuffer()
                SerBuf(0) = &H5B
                USB_PORT.Write(SerBuf, 0, 1)
                USB_PORT.Read(SerBuf, 0, 1)

                ' Stored in the field as well as shown, because the relay click handlers choose
                ' their command from this value. Set bits turn a button red and clear bits turn it
                ' white.
                relay_states = (SerBuf(0))
                If (relay_states And &H1) <> 0 Then
                    ButtonRelay1.BackColor = Color.Red
                Else
                    ButtonRelay1.BackColor = Color.White
                End If

                If (relay_states And &H2) <> 0 Then
                    ButtonRelay2.BackColor = Color.Red
                Else
                    ButtonRelay2.BackColor = Color.White
                End If
                If (relay_states And &H4) <> 0 Then
                    ButtonRelay3.BackColor = Color.Red
                Else
                    ButtonRelay3.BackColor = Color.White
                End If
                If (relay_states And &H8) <> 0 Then
                    ButtonRelay4.BackColor = Color.Red
                Else
                    ButtonRelay4.BackColor = Color.White
                End If
                If (relay_states And &H10) <> 0 Then
                    ButtonRelay5.BackColor = Color.Red
                Else
                    ButtonRelay5.BackColor = Color.White
                End If
                If (relay_states And &H20) <> 0 Then
                    ButtonRelay6.BackColor = Color.Red
                Else
                    ButtonRelay6.BackColor = Color.White
                End If
                If (relay_states And &H40) <> 0 Then
                    ButtonRelay7.BackColor = Color.Red
                Else
                    ButtonRelay7.BackColor = Color.White
                End If
                If (relay_states And &H80) <> 0 Then
                    ButtonRelay8.BackColor = Color.Red
                Else
                    ButtonRelay8.BackColor = Color.White
                End If

            Catch ex As Exception

            End Try

        End If

    End Sub


    ''' <summary>
    ''' Sends one of two bytes depending on relay 1's bit in the last poll: the first when it was
    ''' set, the second when it was clear. The choice can therefore be up to one poll old, and the
    ''' button color changes only when the next poll reads the new state.
    ''' </summary>
    Private Sub ButtonRelay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRelay1.Click
        If USB_PORT.IsOpen = True Then
            If ((relay_states And &H1) <> 0) Then
                SerBuf(0) = &H6F
                USB_PORT.Write(SerBuf, 0, 1)
            Else
                SerBuf(0) = &H65
                USB_PORT.Write(SerBuf, 0, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as relay 1 for bit &amp;H2. The byte for a set bit is always ten
    ''' above the byte for a clear bit, as in every relay handler here.
    ''' </summary>
    Private Sub ButtonRelay2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRelay2.Click
        If USB_PORT.IsOpen = True Then
            If ((relay_states And &H2) <> 0) Then
                SerBuf(0) = &H70
                USB_PORT.Write(SerBuf, 0, 1)
            Else
                SerBuf(0) = &H66
                USB_PORT.Write(SerBuf, 0, 1)
            End If
        End If
    End Sub

    Private Sub ButtonRelay3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRelay3.Click
        If USB_PORT.IsOpen = True Then
            If ((relay_states And &H4) <> 0) Then
                SerBuf(0) = &H71
                USB_PORT.Write(SerBuf, 0, 1)
            Else
                SerBuf(0) = &H67
                USB_PORT.Write(SerBuf, 0, 1)
            End If
        End If
    End Sub

    Private Sub ButtonRelay4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRelay4.Click
        If USB_PORT.IsOpen = True Then
            If ((relay_states And &H8) <> 0) Then
                SerBuf(0) = &H72
                USB_PORT.Write(SerBuf, 0, 1)
            Else
                SerBuf(0) = &H68
                USB_PORT.Write(SerBuf, 0, 1)
            End If
        End If
    End Sub

    Private Sub ButtonRelay5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRelay5.Click
        If USB_PORT.IsOpen = True Then
            If ((relay_states And &H10) <> 0) Then
                SerBuf(0) = &H73
                USB_PORT.Write(SerBuf, 0, 1)
            Else
                SerBuf(0) = &H69
                USB_PORT.Write(SerBuf, 0, 1)
            End If
        End If
    End Sub

    Private Sub ButtonRelay6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRelay6.Click
        If USB_PORT.IsOpen = True Then
            If ((relay_states And &H20) <> 0) Then
                SerBuf(0) = &H74
                USB_PORT.Write(SerBuf, 0, 1)
            Else
                SerBuf(0) = &H6A
                USB_PORT.Write(SerBuf, 0, 1)
            End If
        End If
    End Sub

    Private Sub ButtonRelay7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRelay7.Click
        If USB_PORT.IsOpen = True Then
            If ((relay_states And &H40) <> 0) Then
                SerBuf(0) = &H75
                USB_PORT.Write(SerBuf, 0, 1)
            Else
                SerBuf(0) = &H6B
                USB_PORT.Write(SerBuf, 0, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tests the top bit &amp;H80 of the last polled relay mask.
    ''' </summary>
    Private Sub ButtonRelay8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRelay8.Click
        If USB_PORT.IsOpen = True Then
            If ((relay_states And &H80) <> 0) Then
                SerBuf(0) = &H76
                USB_PORT.Write(SerBuf, 0, 1)
            Else
                SerBuf(0) = &H6C
                USB_PORT.Write(SerBuf, 0, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends a single byte with no reply read; the new relay state appears at the next Timer1 poll.
    ''' </summary>
    Private Sub ButtonAllOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAllOn.Click
        If USB_PORT.IsOpen = True Then
            SerBuf(0) = &H64
            USB_PORT.Write(SerBuf, 0, 1)
        End If
    End Sub

    Private Sub ButtonAllOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAllOff.Click
        If USB_PORT.IsOpen = True Then
            SerBuf(0) = &H6E
            USB_PORT.Write(SerBuf, 0, 1)
        End If
    End Sub

    ''' <summary>
    ''' Sends a two-byte frame: the command byte followed by a data byte whose binary form,
    ''' 01010101, matches the button name.
    ''' </summary>
    Private Sub Button01010101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button01010101.Click
        If USB_PORT.IsOpen = True Then
            SerBuf(0) = &H5C
            SerBuf(1) = &H55
            USB_PORT.Write(SerBuf, 0, 2)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same command as the other pattern button with the complementary data byte &amp;HAA,
    ''' binary 10101010.
    ''' </summary>
    Private Sub Button10101010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10101010.Click
        If USB_PORT.IsOpen = True Then
            SerBuf(0) = &H5C
            SerBuf(1) = &HAA
            USB_PORT.Write(SerBuf, 0, 2)
        End If
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LabelTemperature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTemperature.Click

    End Sub

    Private Sub TextBoxTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

    End Sub


    ''' <summary>
    ''' Returning early keeps a mode change made before any port is open from throwing on Write.
    ''' </summary>
    Private Sub ComboBoxMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMode.SelectedIndexChanged

        If Not USB_PORT.IsOpen Then
            Exit Sub
        End If

        ' Text that is neither "Manual" nor "Auto" sends nothing.
        If ComboBoxMode.Text = "Manual" Then
            SerBuf(0) = &H42
            USB_PORT.Write(SerBuf, 0, 1) 'ser_write - send byte over serial port

        End If
        If ComboBoxMode.Text = "Auto" Then
            SerBuf(0) = &H41
            USB_PORT.Write(SerBuf, 0, 1) 'ser_write - send byte over serial port

        End If
    End Sub

    ''' <summary>
    ''' Polls the three sensors, each in its own Try, so one failure does not stop the other two.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Timer1 stays off while the sensor queries use the port. Every Catch here is empty, so
        ' the re-enable at the end is always reached.
        Timer1.Enabled = False
        Dim output_str As String
        Dim length As Integer
        Try
            ' Clears stray bytes so ReadLine returns this reply and not a leftover line or relay
            ' byte. If the port is closed, this throws and the Catch skips the query.
            USB_PORT.DiscardInBuffer()

            SerBuf(0) = GET_TEMP_F
            USB_PORT.Write(SerBuf, 0, 1)
            ' ReadLine returns text up to the port's NewLine sequence without that sequence, and
            ' times out after ReadTimeout if no full line arrives.
            output_str = USB_PORT.ReadLine
            length = Len(output_str)
            ' Drops the final character left on the line: a 5-character result such as "21.7" plus
            ' one trailing character becomes "21.7". An empty line makes Substring throw, and the
            ' label keeps its old text.
            output_str = output_str.Substring(0, length - 1)
            LabelTemperatureValue.Text = output_str & " ℃"

        Catch ex As Exception

        End Try

        'Read RH
        Try
            USB_PORT.DiscardInBuffer()
            SerBuf(0) = GET_HUMID
            USB_PORT.Write(SerBuf, 0, 1)
            ' Follows the same line protocol as the temperature reply, with the same one-character
            ' trim.
            output_str = USB_PORT.ReadLine
            length = Len(output_str)
            output_str = output_str.Substring(0, length - 1)
            LabelHumidityValue.Text = output_str & " %RH"

        Catch ex As Exception

        End Try

        'Read Light
        Try
            USB_PORT.DiscardInBuffer()
            SerBuf(0) = GET_LIGHT
            USB_PORT.Write(SerBuf, 0, 1)
            ' Reads the light level with the same ReadLine and trim steps; a timeout leaves the
            ' previous lux value shown.
            output_str = USB_PORT.ReadLine
            length = Len(output_str)
            output_str = output_str.Substring(0, length - 1)
            LabelLightValue.Text = output_str & " lx"


        Catch ex As Exception

        End Try
        ' Restarts relay and input polling only after all three sensor queries have finished or
        ' failed.
        Timer1.Enabled = True
    End Sub

    Private Sub TextBoxDcIn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub LabelCoilVol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCoilVol.Click

    End Sub

    Private Sub LabelHumidity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelHumidity.Click

    End Sub
End Class
