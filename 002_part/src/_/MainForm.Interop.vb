' Declares kernel32 console functions through which MainForm can attach to, signal and detach from
' a console, with the control-event codes and handler delegate they take, plus the form's button,
' label, panel and grid-column fields. SafeDictionary is a Dictionary where reading a missing key
' gives the default of TValue and removing a missing key does nothing. Its members use Shadows,
' not Overrides, so this behaviour applies only through a SafeDictionary reference; through a
' Dictionary or IDictionary reference the base members run.
Namespace ConfigTool
    Partial Public Class MainForm
        Inherits Form

    #Region "'Interops"

    #Region "Console interops"

        ''' <summary>
        ''' Values follow the Win32 console control codes, which skip 3 and 4.
        ''' </summary>
        Public Enum ConsoleCtrlEvent As Integer
            CTRL_C = 0
            CTRL_BREAK = 1
            CTRL_CLOSE = 2
            CTRL_LOGOFF = 5
            CTRL_SHUTDOWN = 6
        End Enum

        ''' <summary>
        ''' With processGroupId 0, Windows sends the event to every process sharing the calling
        ''' process's console.
        ''' </summary>
        Private Declare Function GenerateConsoleCtrlEvent Lib "kernel32.dll" (ctrlEvent As ConsoleCtrlEvent, processGroupId As Integer) As Boolean
        Private Declare Function FreeConsole Lib "kernel32.dll" () As Boolean
        Private Declare Function AttachConsole Lib "kernel32.dll" (processId As Integer) As Boolean
        ''' <summary>
        ''' While registered, the delegate must stay referenced from managed code, or the garbage
        ''' collector can free it while native code still calls it.
        ''' </summary>
        Private Declare Function SetConsoleCtrlHandler Lib "kernel32.dll" (handler As ConsoleCtrlHandler, add As Boolean) As Boolean
        ''' <summary>
        ''' Returning True marks the event handled; ctrlType holds one of the ConsoleCtrlEvent codes
        ''' as an unsigned value.
        ''' </summary>
        Friend Delegate Function ConsoleCtrlHandler(ctrlType As UInteger) As Boolean

    #End Region

    #End Region

        ''' <summary>
        ''' WithEvents lets Handles clauses follow these fields, so assigning a new control moves
        ''' the event wiring to it.
        ''' </summary>
        Friend WithEvents btnRefreshSettlements As FontAwesome.Sharp.IconButton
        Friend WithEvents btnFilter As FontAwesome.Sharp.IconButton
        Friend WithEvents btnHistoryExport As FontAwesome.Sharp.IconButton
        Friend WithEvents btnFlushHistory As FontAwesome.Sharp.IconButton
        Friend WithEvents btnHistoryRefresh As FontAwesome.Sharp.IconButton
        Friend WithEvents btn_FlushLog As FontAwesome.Sharp.IconButton
        Friend WithEvents btnGetLog As FontAwesome.Sharp.IconButton
        Friend WithEvents panelSummary As Panel
        Friend WithEvents txtSumTotal As Label
        Friend WithEvents txtSumToPay As Label
        Friend WithEvents txtSumToPayCurrency As Label
        Friend WithEvents txtSumTotalCurrency As Label
        Friend WithEvents Checked As DataGridViewCheckBoxColumn
        Friend WithEvents colId As DataGridViewTextBoxColumn
        Friend WithEvents colDataWystawienia As DataGridViewTextBoxColumn
        Friend WithEvents colTerminPlatnosci As DataGridViewTextBoxColumn
        Friend WithEvents colNumer As DataGridViewTextBoxColumn
        Friend WithEvents colKlient As DataGridViewTextBoxColumn
        Friend WithEvents colEmail As DataGridViewTextBoxColumn
        Friend WithEvents colTelefon As DataGridViewTextBoxColumn
        Friend WithEvents colSpoznienie As DataGridViewTextBoxColumn
        Friend WithEvents colDopuszczalne As DataGridViewTextBoxColumn
        Friend WithEvents colDoSplaty As DataGridViewTextBoxColumn
        Friend WithEvents colWartosc As DataGridViewTextBoxColumn
        Friend WithEvents colDoSplatyWaluta As DataGridViewTextBoxColumn
        Friend WithEvents colWartoscWaluta As DataGridViewTextBoxColumn
        Friend WithEvents colOdsetki As DataGridViewTextBoxColumn
        Friend WithEvents colWaluta As DataGridViewTextBoxColumn
        Friend WithEvents colOstatnieEmail As DataGridViewTextBoxColumn
        Friend WithEvents colOstatniSMS As DataGridViewTextBoxColumn
    End Class

    Public Class SafeDictionary(Of TKey, TValue)
        Inherits Dictionary(Of TKey, TValue)

        ''' <summary>
        ''' A duplicate key still throws ArgumentException, as in the base class.
        ''' </summary>
        Public Shadows Sub Add(key As TKey, value As TValue)
            MyBase.Add(key, value)
        End Sub

        ''' <summary>
        ''' The guard skips missing keys, and no success flag is returned.
        ''' </summary>
        Public Shadows Sub Remove(key As TKey)
            If MyBase.ContainsKey(key) = True Then
                MyBase.Remove(key)
            End If
        End Sub

        Default Public Shadows Property Item(key As TKey) As TValue
            Get
                Dim tmp As TValue

                ' On an empty dictionary of Integer values, d(5) returns 0 instead of throwing
                ' KeyNotFoundException; reference types give Nothing.
                If MyBase.TryGetValue(key, tmp) = False Then
                    Return Nothing
                End If
                Return tmp
            End Get
            Set
                ' Either branch adds a new key or overwrites an existing one; only a Nothing key
                ' throws, from the base indexer.
                If Value Is Nothing Then
                    MyBase.Item(key) = Nothing
                Else
                    MyBase.Item(key) = Value
                End If
            End Set
        End Property

    End Class
End Namespace
