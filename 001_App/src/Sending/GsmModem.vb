Imports System.IO.Ports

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

    Public Function Open() As Boolean
        port.Open()
        If Not Command("AT").Contains("OK") Then Return False
        If pin IsNot Nothing AndAlso pin.Length > 0 AndAlso Command("AT+CPIN?").Contains("SIM PIN") Then Command("AT+CPIN=""" & pin & """")
        Return Command("AT+CMGF=1").Contains("OK")
    End Function

    ''' <summary>
    ''' True when the modem answers OK to the message.
    ''' </summary>
    Public Function Send(number As String, text As String) As Boolean
        port.Write("AT+CMGS=""" & number & """" & vbCr)
        If Not ReadUntil(">", "ERROR").Contains(">") Then Return False
        port.Write(text & Chr(26))
        Return ReadUntil("OK", "ERROR").Contains("OK")
    End Function

    Public Sub Close()
        If port.IsOpen Then port.Close()
    End Sub

    Private Function Command(text As String) As String
        port.Write(text & vbCr)
        Return ReadUntil("OK", "ERROR")
    End Function

    Private Function ReadUntil(ParamArray endings() As String) As String
        Dim answer As String = ""
        Do
            answer &= Chr(port.ReadChar())
        Loop Until endings.Any(Function(ending) answer.Contains(ending))
        Return answer
    End Function
End Class
