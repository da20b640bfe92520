Imports System.IO.Ports
Imports App.Text

''' <summary>
''' Sends SMS through a GSM modem on a serial port with AT commands in text mode. option1 is the
''' baud rate, option2 the SIM PIN (empty for none).
''' </summary>
Public Class GsmModem
    Private ReadOnly port As SerialPort
    Private ReadOnly pin As String

    Public Sub New(portName As String, option1 As String, option2 As String, Optional timeout As Integer = 5000)
        Dim baudRate As Integer
        If Not Integer.TryParse(option1, baudRate) Then baudRate = 9600
        port = New SerialPort(portName, baudRate) With {.NewLine = vbCr, .ReadTimeout = timeout, .WriteTimeout = timeout}
        pin = option2
    End Sub

    ''' <summary>
    ''' Opens the port, enters the PIN when the SIM asks for it and sets text mode; False when the
    ''' modem does not answer OK.
    ''' </summary>
    Public Function Open() As Boolean
        port.Open()
        If Not Command(StringTable.AtAttention).Contains(StringTable.AtOk) Then Return False
        If pin IsNot Nothing AndAlso pin.Length > 0 AndAlso Command(StringTable.AtPinQuery).Contains(StringTable.AtPinNeeded) Then Command(StringTable.AtPinSet & pin & StringTable.AtQuote)
        Return Command(StringTable.AtTextMode).Contains(StringTable.AtOk)
    End Function

    ''' <summary>
    ''' True when the modem answers OK to the message.
    ''' </summary>
    Public Function Send(number As String, text As String) As Boolean
        port.Write(StringTable.AtSendTo & number & StringTable.AtQuote & vbCr)
        If Not ReadUntil(StringTable.AtPrompt, StringTable.AtError).Contains(StringTable.AtPrompt) Then Return False
        port.Write(text & Chr(26))
        Return ReadUntil(StringTable.AtOk, StringTable.AtError).Contains(StringTable.AtOk)
    End Function

    Public Sub Close()
        If port.IsOpen Then port.Close()
    End Sub

    Private Function Command(text As String) As String
        port.Write(text & vbCr)
        Return ReadUntil(StringTable.AtOk, StringTable.AtError)
    End Function

    Private Function ReadUntil(ParamArray endings() As String) As String
        Dim answer As String = StringTable.Blank
        Do
            answer &= Chr(port.ReadChar())
        Loop Until endings.Any(Function(ending) answer.Contains(ending))
        Return answer
    End Function
End Class
