Imports System.Reflection
Imports System.Threading

''' <summary>
''' Under Mono, a SIGINT reaches Console.CancelKeyPress only while the console is a terminal. When
''' the output is redirected (the front end reads it) the signal ends the process at once, so on
''' Mono a thread waits for SIGINT and raises CancelKeyPress through the runtime's own
''' Console.DoConsoleCancelEvent. On Windows the runtime raises the event itself.
''' </summary>
Public Module ConsoleInterrupt
    Private Const MonoPosix As String = ", Mono.Posix, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756"

    Public Sub Forward()
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        Dim signal As Object = Activator.CreateInstance(Type.GetType("Mono.Unix.UnixSignal" & MonoPosix),
                                                        [Enum].Parse(Type.GetType("Mono.Unix.Native.Signum" & MonoPosix), "SIGINT"))
        Dim waiter As New Thread(Sub()
                                     Do
                                         signal.WaitOne()
                                         GetType(Console).GetMethod("DoConsoleCancelEvent", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
                                     Loop
                                 End Sub) With {.IsBackground = True}
        waiter.Start()
    End Sub
End Module
