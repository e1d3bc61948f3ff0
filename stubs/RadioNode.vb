' Stand-in for the radio node, a device this machine lacks: it sits on a pseudo-terminal linked
' where Mono lists serial ports, keeps every setting a }SET command sends and reports them to
' }DEVINFO, then a banner line. Each command ends in CR; each answer is a line ending in CRLF.
Public Class RadioNode
    Implements IDisposable

    Private Declare Function posix_openpt Lib "libc.so.6" (flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc.so.6" (fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc.so.6" (fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc.so.6" (fd As Integer) As IntPtr
    Private Declare Function OpenFile Lib "libc.so.6" Alias "open" (path As String, flags As Integer) As Integer
    Private Declare Function ReadFile Lib "libc.so.6" Alias "read" (fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    Private Declare Function WriteFile Lib "libc.so.6" Alias "write" (fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    Private Declare Function CloseFile Lib "libc.so.6" Alias "close" (fd As Integer) As Integer
    Private Declare Function symlink Lib "libc.so.6" (target As String, path As String) As Integer
    Private Declare Function unlink Lib "libc.so.6" (path As String) As Integer
    Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100, EINTR As Integer = 4

    ''' <summary>Every setting sent, by its name after SET, e.g. "CHANNEL" -> "5".</summary>
    Public ReadOnly Settings As New Dictionary(Of String, String)
    Public ReadOnly LinkPath As String
    Private ReadOnly master, slave As Integer
    Private stopped As Boolean

    Public Sub New(linkPath As String)
        Me.LinkPath = linkPath
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then Throw New IO.IOException("No pseudo-terminal")
        Dim slavePath = Marshal.PtrToStringAnsi(ptsname(master))
        ' Held open so that the node's side stays readable while the program closes the port.
        slave = OpenFile(slavePath, O_RDWR Or O_NOCTTY)
        unlink(linkPath)
        If symlink(slavePath, linkPath) <> 0 Then Throw New IO.IOException("Cannot link " & linkPath)
        Dim reader As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        reader.Start()
    End Sub

    Private Sub Serve()
        Dim buffer(255) As Byte, command As New Text.StringBuilder
        Do
            Dim count = CInt(ReadFile(master, buffer, New IntPtr(buffer.Length)))
            If count < 0 AndAlso Marshal.GetLastWin32Error() = EINTR Then Continue Do
            If count <= 0 Then Return
            If stopped Then
                CloseFile(slave)
                CloseFile(master)
                Return
            End If
            For i = 0 To count - 1
                If buffer(i) = 13 Then
                    Dim answer = Text.Encoding.ASCII.GetBytes(Execute(command.ToString()))
                    WriteFile(master, answer, New IntPtr(answer.Length))
                    command.Clear()
                Else
                    command.Append(ChrW(buffer(i)))
                End If
            Next
        Loop
    End Sub

    Private Function Execute(command As String) As String
        Dim parts = command.TrimStart("}"c).Split(New Char() {" "c}, 2)
        If parts(0) = "DEVINFO" Then
            Dim info As New Text.StringBuilder
            For Each setting In Settings
                info.Append(setting.Key & " " & setting.Value & vbCrLf)
            Next
            Return info.ToString() & "NODE STAND-IN (C) DIGITAL LONG REACH" & vbCrLf
        End If
        If parts(0).StartsWith("SET") AndAlso parts.Length = 2 Then
            Settings(parts(0).Substring(3)) = parts(1)
            Return "OK" & vbCrLf
        End If
        Return "ERR" & vbCrLf
    End Function

    ''' <summary>
    ''' Removes the link and wakes the reader, which closes the node's side itself: closed from here, its
    ''' numbers could go to a new node while the reader still reads them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If stopped Then Return
        unlink(LinkPath)
        stopped = True
        WriteFile(slave, {13}, New IntPtr(1))
    End Sub
End Class
