Imports App.Text

''' <summary>
''' The licence is a key file in the program's work folder that holds the MD5 hash of this
''' computer's name. No key is made by the program.
''' </summary>
Public Class LicenseCheck
    Private key As String = StringTable.Blank

    Public Sub Check()
        Dim path As String = Program.Config.WorkFolder & StringTable.LicenseFileName
        If IO.File.Exists(path) Then key = IO.File.ReadAllText(path).Trim()
    End Sub

    Public Function IsValid() As Boolean
        Return key.Length > 0 AndAlso key = Program.Encryptor.Md5Hex(Program.ComputerName)
    End Function
End Class
