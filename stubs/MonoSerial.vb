' Stand-in for three parts of SerialPort that Debian's Mono 6.8 lacks: opening a pseudo-terminal (its
' DTR ioctl fails there, so set_signal is mapped to isatty), ReadExisting returning at once when no
' byte waits (Mono polls with no time-out there, so poll_serial is mapped to isatty too) and raising
' DataReceived when bytes arrive, which .NET Framework does from a thread-pool thread.
Public Module MonoSerial
    <DllImport("__Internal")>
    Private Sub mono_dllmap_insert(assembly As IntPtr, dll As String, func As String, targetDll As String, targetFunc As String)
    End Sub
    Private poll As Threading.Timer
    Private ReadOnly onDataReceived As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
    Private ReadOnly chars As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {SerialData.Chars}, Nothing)

    ''' <summary>Must run before the first port opens.</summary>
    Public Sub Install()
        mono_dllmap_insert(IntPtr.Zero, "MonoPosixHelper", "set_signal", "libc.so.6", "isatty")
        mono_dllmap_insert(IntPtr.Zero, "MonoPosixHelper", "poll_serial", "libc.so.6", "isatty")
        mono_dllmap_insert(IntPtr.Zero, "MonoPosixHelper", Nothing, "libMonoPosixHelper.so", Nothing)
        poll = New Threading.Timer(AddressOf RaiseDataReceived, Nothing, 50, 50)
    End Sub

    ''' <summary>Raises DataReceived for each open port, held in a field of an open form, that has bytes to read.</summary>
    Private Sub RaiseDataReceived(state As Object)
        SyncLock onDataReceived
            Try
                For Each form As Form In Application.OpenForms
                    For Each field In form.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                        Dim port = TryCast(field.GetValue(form), SerialPort)
                        If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then onDataReceived.Invoke(port, {chars})
                    Next
                Next
            Catch ex As InvalidOperationException
                ' The list of open forms changed on the UI thread; the next tick looks again.
            Catch ex As IO.IOException
                ' A port whose device has gone (a hung-up pseudo-terminal) has nothing to raise.
            End Try
        End SyncLock
    End Sub
End Module
