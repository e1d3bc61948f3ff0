' The start: the stand-in node on /dev/ttyUSB0 (or the path given), Mono's missing serial parts,
' then DravoNia's own entry point, so that My.Application makes Form1 as the program does.
Module Start
    Sub Main(args As String())
        MonoSerial.Install()
        Dim node As New RadioNode(If(args.Length > 0, args(0), "/dev/ttyUSB0"))
        ' Also run when Exit ends the program with End, which never comes back here.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() node.Dispose()
        GetType(DravoNia.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
    End Sub
End Module
