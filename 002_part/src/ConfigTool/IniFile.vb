' Reads and writes keys in INI files through the ANSI profile-string functions of kernel32, using
' the path from the shared settings unless another is given.
Namespace ConfigTool
Public Class IniFile
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" _
          (ByVal AppName As String, _
           ByVal KeyName As String, ByVal KeyDefault As String, _
           ByVal ReturnBuf As String, ByVal BufSize As Integer, _
           ByVal INIFile As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" _
          (ByVal AppName As String, ByVal KeyName As String, ByVal keyValue As String, _
           ByVal INIFile As String) As Long

    ''' <summary>
    ''' The literal "Default" stands for Common.Settings.IniPath, so a file actually named
    ''' Default cannot be passed.
    ''' </summary>
    Public Shared Function ReadValue(ByVal section As String, ByVal key As String, Optional ByVal iniPath As String = "Default") As String
        If iniPath = "Default" Then iniPath = Common.Settings.IniPath

        ' The API writes into this 150-character buffer, so a value longer than 149 characters
        ' comes back cut, leaving room for the terminating null.
        Dim buffer As String = New String(" "c, 150)
        Dim defaultValue As String = New String(" "c, 150)
        Dim length As Long

        length = IniFile.GetPrivateProfileString(section, key, defaultValue, buffer, 150, iniPath)
        ' length is the number of characters the API copied, so Mid drops the leftover space
        ' padding; a length of zero gives an empty string.
        ReadValue = Mid(buffer, 1, length)
    End Function

    Public Shared Function WriteValue(ByVal section As String, ByVal key As String, ByVal value As String, Optional ByVal iniPath As String = "Default") As Boolean
        If iniPath = "Default" Then iniPath = Common.Settings.IniPath

        ' The API returns 0 when the write fails.
        Return IniFile.WritePrivateProfileString(section, key, value, iniPath) <> 0
    End Function
End Class
End Namespace
