Imports System.Runtime.InteropServices

Namespace 넆
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Raises the signal in every process attached to this process's console. A process group
        ''' id of 0 targets all of them, including the caller. It returns False on failure.
        ''' </summary>
        <DllImport("kernel32.dll", EntryPoint:="GenerateConsoleCtrlEvent")>
        Private Shared Function GenerateConsoleCtrlEvent(sigevent As ConsoleCtrlEvent, dwProcessGroupId As Integer) As Boolean
        End Function

        ''' <summary>
        ''' A process can be attached to only one console, so AttachConsole fails while this process
        ''' still holds its own.
        ''' </summary>
        <DllImport("kernel32.dll", EntryPoint:="FreeConsole")>
        Private Shared Function FreeConsole() As Boolean
        End Function

        ''' <summary>
        ''' Attaches to the console of the process with the given id, which is needed before
        ''' signalling that process.
        ''' </summary>
        <DllImport("kernel32.dll", EntryPoint:="AttachConsole")>
        Private Shared Function AttachConsole(dwProcessId As Integer) As Boolean
        End Function

        ''' <summary>
        ''' Keep a managed reference to the delegate for as long as it stays registered. Otherwise
        ''' the garbage collector may free it while Windows can still call it.
        ''' </summary>
        <DllImport("kernel32.dll", EntryPoint:="SetConsoleCtrlHandler")>
        Private Shared Function SetConsoleCtrlHandler(handlerRoutine As ConsoleCtrlHandler, add As Boolean) As Boolean
        End Function
    End Class
End Namespace
