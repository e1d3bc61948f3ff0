' The start: the stand-in node on /dev/ttyUSB0 (or the path given), Mono's missing serial parts,
' then DravoNia's own entry point, so that My.Application makes Form1 as the program does.
Module Start
    Sub Main(args As String())
        MonoSerial.Install()
        Using node As New RadioNode(If(args.Length > 0, args(0), "/dev/ttyUSB0"))
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() node.Dispose()
            GetType(DravoNia.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using
    End Sub
End Module
