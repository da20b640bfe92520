Imports System.Reflection
Imports System.Threading
Imports App.Text

''' <summary>
''' Under Mono, a SIGINT reaches Console.CancelKeyPress only while the console is a terminal. When
''' the output is redirected (the front end reads it) the signal ends the process at once, so on
''' Mono a thread waits for SIGINT and raises CancelKeyPress through the runtime's own
''' Console.DoConsoleCancelEvent. On Windows the runtime raises the event itself.
''' </summary>
Public Module ConsoleInterrupt
    Public Sub Forward()
        If Type.GetType(StringTable.MonoRuntimeType) Is Nothing Then Return
        Dim signal As Object = Activator.CreateInstance(Type.GetType(StringTable.UnixSignalType & StringTable.MonoPosixAssembly),
                                                        [Enum].Parse(Type.GetType(StringTable.SignumType & StringTable.MonoPosixAssembly), StringTable.SigInt))
        Dim waiter As New Thread(Sub()
                                     ' The wait times out now and then, so the thread is back in managed code
                                     ' when the process ends; a wait without end can stop Mono's shutdown.
                                     Do
                                         If signal.WaitOne(500, False) Then GetType(Console).GetMethod(StringTable.CancelEventMethod, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
                                     Loop
                                 End Sub) With {.IsBackground = True}
        waiter.Start()
    End Sub
End Module
