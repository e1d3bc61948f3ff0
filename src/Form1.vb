' Lets the user set an attached device's options over a serial port by sending text commands that
' start with "}" and end with a carriage return. On load, the port list is filled, and choosing a
' port reopens the connection. Incoming text is added to strBuffer on the port's event thread
' under BufferLock. Programming sends one command per filled field and pauses after each one with
' Wait, which Timer1 ends. The info request is answered through Timer2, which polls the buffer and
' shows it once the banner arrives.
Imports System.IO.Ports

Public Class Form1
    Public tick As Boolean
    Public strBuffer As String
    ''' <summary>
    ''' Shared by serial_DataReceived on the port's thread and Timer2_Tick on the UI thread, so each
    ''' update of strBuffer happens under it.
    ''' </summary>
    Private ReadOnly BufferLock As New Object
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("www.nodevendor.example")
    End Sub

    Private Sub cmbCom_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbCom.SelectedIndexChanged
        Serial.Close()
        ' The port is closed on the line above because PortName can only be changed while the port
        ' is closed.
        If Not (Serial.IsOpen()) Then Serial.PortName = cmbCom.Text
        If Not (Serial.IsOpen()) Then
            Try
                Serial.Open()
            Catch ex As Exception
                MsgBox("COM not avalable!")

            End Try
        End If
    End Sub


    Private Sub serial_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            SyncLock BufferLock
                strBuffer = strBuffer & Serial.ReadExisting()
                ' Each CRLF becomes a single CR, so every line ends in CR alone.
                strBuffer = Replace(strBuffer, vbCrLf, vbCr)
            End SyncLock
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
 
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler Serial.DataReceived, AddressOf serial_DataReceived
        Dim PortName As String
        For Each PortName In My.Computer.Ports.SerialPortNames
            cmbCom.Items.Add(PortName)
        Next
        If cmbCom.Items.Count > 0 Then cmbCom.SelectedIndex = 0
        strBuffer = ""

    End Sub
    ''' <summary>
    ''' Returns only after Timer1_Tick flips tick from True to False, so each command gets about one
    ''' timer interval before the next one is written. DoEvents keeps the form responsive meanwhile.
    ''' </summary>
    Public Sub Wait()
        tick = True
        While tick = True
            My.Application.DoEvents()
        End While
        tick = False
        Timer1.Start()
    End Sub

    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        Dim Risposta As String
        Dim RateCode As String
        If Not (Serial.IsOpen()) Then
            MsgBox("COM not avalable!")
            Exit Sub
        End If
        Me.Text = "Programming..."
        Timer1.Start()
        If txtAddH.Text <> "" Then
            ' High and low parts go out as two space-separated arguments, even if the low box is
            ' empty.
            Serial.Write("}SETADDRESS " & txtAddH.Text & " " & txtAddL.Text & vbCr)
            Wait()
        End If
        If txtChn.Text <> "" Then
            Serial.Write("}SETCHANNEL " & txtChn.Text & vbCr)
            Wait()

        End If
        If txtBaud.Text <> "" Then
            ' For example, "9600" gives code "4" and sends "}SETAIRDATARATE 4". Any other text
            ' leaves RateCode Nothing, which concatenates as an empty argument.
            If txtBaud.Text = "2400" Then RateCode = "2"
            If txtBaud.Text = "4800" Then RateCode = "3"
            If txtBaud.Text = "9600" Then RateCode = "4"
            If txtBaud.Text = "19200" Then RateCode = "5"
            If txtBaud.Text = "38400" Then RateCode = "6"
            If txtBaud.Text = "62500" Then RateCode = "7"
            Serial.Write("}SETAIRDATARATE " & RateCode & vbCr)
            Wait()
        End If
        If txtPwr.Text <> "" Then
            Serial.Write("}SETPOWER " & txtPwr.Text & vbCr)
            Wait()

        End If
        If txtKH.Text <> "" Then
            Serial.Write("}SETKEY " & txtKH.Text & " " & txtKL.Text & vbCr)
            Wait()
        End If
        If txtMsgID.Text <> "" Then
            Serial.Write("}SETMSGID " & txtMsgID.Text & vbCr)
            Wait()
        End If
        If txtPair.Text <> "" Then
            Serial.Write("}SETPAIRDEV " & txtPair.Text & vbCr)
            Wait()
        End If
        Me.Text = "Device programmed"
        Beep()
        Risposta = Serial.ReadExisting()

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Toggles on every tick, and Wait watches for the change to False.
        If tick = True Then
            tick = False
        Else
            tick = True
        End If
    End Sub

    Private Sub btnInfo_Click(sender As System.Object, e As System.EventArgs) Handles btnInfo.Click
        If Not (Serial.IsOpen()) Then
            MsgBox("COM not avalable!")
            Exit Sub
        End If
        Serial.Write("}DEVINFO " & vbCr)
        Timer2.Start()
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        ' Requires the banner to start at index 2 or later. If it starts at index 0 or 1, the
        ' timer keeps polling.
        If strBuffer.IndexOf("(C) DIGITAL LONG REACH") > 1 Then
            Timer2.Stop()
            If strBuffer <> "" Then
                Beep()
                Dim strShown As String
                ' Taken and cleared under the lock, so text that comes while the box is open stays.
                SyncLock BufferLock
                    strShown = strBuffer
                    strBuffer = ""
                End SyncLock
                MsgBox(strShown)
            End If
        End If
    End Sub
End Class
