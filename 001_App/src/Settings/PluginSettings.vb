Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Security.Cryptography

Imports App.Text

Namespace Settings
''' <summary>
''' The constructor derives folders under the machine-wide application data folder. SelectPlugin
''' then fixes one profile's paths, and LoadSettings fills Program.Settings. LoadSettings reads
''' Program.Config.SettingsFile rather than this instance's field, so the profile loaded is
''' whichever one Program.Config holds.
''' </summary>
Public Class PluginSettings
    Public PluginPath As String
    Public SettingsFile As String
    Public ResourceFile As String
    Public PluginInfo As String
    Public PluginName As String
    Private dataFolder As String
    ''' <summary>
    ''' Declared Object, but the constructor stores strings, so the &amp; joins in SelectPlugin work
    ''' on them.
    ''' </summary>
    Public pluginRoot As Object
    Public WorkFolder As Object

    Public Sub New()
        ' Only paths are built here. No folder is checked or created.
        dataFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & StringTable.뎨돎()
        pluginRoot = dataFolder & StringTable.뎨됕()
        WorkFolder = dataFolder & StringTable.뎨돋()
    End Sub

    ''' <summary>
    ''' Returns a boxed Boolean. Only when the folder exists are the four path and name fields set.
    ''' For a missing folder they keep their earlier values and a line goes to the console.
    ''' </summary>
    Public Function SelectPlugin(pluginFolder As String) As Object
        If My.Computer.FileSystem.DirectoryExists(pluginRoot & StringTable.뎨됐() & pluginFolder) = True Then
            PluginPath = pluginRoot & StringTable.뎨됐() & pluginFolder
            SettingsFile = PluginPath & StringTable.뎨돳()
            ResourceFile = PluginPath & StringTable.뎨돂()
            PluginName = pluginFolder
            Return True
        Else
            Console.WriteLine(StringTable.돰뎦() & pluginFolder & StringTable.돰됈())
            Return False
        End If
    End Function

    Public Function LoadSettings() As Object
        ' Any statement that fails is skipped. A key whose read fails keeps the value it held at
        ' that point, either the seed below or a value already assigned.
        On Error Resume Next

        Dim document As New XmlDocument
        Dim data As New DataSet

        ' Every setting key that LoadSettings handles, seeded below before the file is read. This
        ' way every later read and default check finds an entry even when the file lacks that
        ' element.
        Dim keys() As String = {StringTable.뎦(), StringTable.됈(), StringTable.돰(), StringTable.됙됐(), StringTable.뎨됈(), StringTable.됙돂(), StringTable.뎨됛(), StringTable.돰됙(), StringTable.뎨뎣(), StringTable.됙(), StringTable.뎨뎥(), StringTable.뎨됂(), StringTable.뎨돏(), StringTable.뎨(), StringTable.뎨돗(), StringTable.뎨뎻(), StringTable.뎨뎿(), StringTable.뎨돕(), StringTable.뎨됖(), StringTable.됙뎲(), StringTable.됙돆(), StringTable.됙뎩(), StringTable.됙돴(), StringTable.됙뎟(), StringTable.됙돦(), StringTable.됙돫(), StringTable.됙돘(), StringTable.됙돖(), StringTable.됙돠(), StringTable.됙돒(), StringTable.돰뎨(), StringTable.돰돰(), StringTable.돰됛(), StringTable.돰돼(), StringTable.됙돈(), StringTable.돰됍(), StringTable.됈됄(), StringTable.됈돖(), StringTable.됈돈(), StringTable.돰돗(), StringTable.돰돯(), StringTable.돰됇(), StringTable.도(), StringTable.돰뎻(), StringTable.됈돴(), StringTable.돰뎠(), StringTable.돰됉(), StringTable.됙됅(), StringTable.됈돾(), StringTable.뎨뎳(), StringTable.뎨돔(), StringTable.뎨됆(), StringTable.됙돎(), StringTable.됙됕(), StringTable.됙돋(), StringTable.돰돸(), StringTable.됙돥(), StringTable.뎨뎪(), StringTable.뎨돭(), StringTable.뎨됉(), StringTable.뎨돱(), StringTable.뎨뎧(), StringTable.됔(), StringTable.뎨뎫(), StringTable.돰돕(), StringTable.돰돊(), StringTable.돰된(), StringTable.돰뎮(), StringTable.돰됊(), StringTable.돰뎿(), StringTable.돰뎞(), StringTable.돰뎣(), StringTable.돰돲(), StringTable.돰뎬(), StringTable.돰돇()}

        ' Cleared first, so a repeated load adds the keys afresh instead of onto existing ones.
        Program.Settings.Clear()
        For Each key As String In keys
            ' Every key starts out holding StringTable.돸().
            Program.Settings.Add(key, StringTable.돸())
        Next

        ' The root element is re-read as a DataSet, in which each group of child elements becomes
        ' a DataTable. Only Rows(0) of each table is used below.
        document.Load(Program.Config.SettingsFile)
        data.ReadXml(New XmlTextReader(New StringReader(document.DocumentElement.OuterXml)))

        Program.Settings(StringTable.뎦()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰뎱()).ToString
        Program.Settings(StringTable.됈()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰됃()).ToString
        Program.Settings(StringTable.돰()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰됓()).ToString
        Program.Settings(StringTable.됙됐()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰됑())
        Program.Settings(StringTable.뎨됈()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰됒())
        Program.Settings(StringTable.됙돂()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰돧())
        Program.Settings(StringTable.뎨됛()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰돪())
        Program.Settings(StringTable.돰됙()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰돛())
        Program.Settings(StringTable.됙()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰돡()).ToString
        ' This value is kept encrypted in the file and goes through Program.Encryptor.Decrypt,
        ' which returns StringTable.돸() for empty text or a failed decrypt.
        Program.Settings(StringTable.뎨()) = Program.Encryptor.Decrypt(data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰뎾()).ToString)
        Program.Settings(StringTable.뎨돗()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰뎯()).ToString
        Program.Settings(StringTable.뎨뎻()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰됂()).ToString
        Program.Settings(StringTable.뎨뎿()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰돐()).ToString
        Program.Settings(StringTable.뎨돕()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰돏()).ToString
        Program.Settings(StringTable.뎨됖()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰돾()).ToString
        Program.Settings(StringTable.뎨뎣()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰뎥()).ToString
        Program.Settings(StringTable.뎨뎥()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰돥()).ToString
        Program.Settings(StringTable.뎨됂()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰뎫()).ToString
        Program.Settings(StringTable.뎨돏()) = data.Tables(StringTable.돰돵()).Rows(0)(StringTable.돰뎳()).ToString

        ' Second group, from table StringTable.됈됂(), with one decrypted value at 564.
        Program.Settings(StringTable.됙뎲()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰돡()).ToString
        Program.Settings(StringTable.됙돆()) = Program.Encryptor.Decrypt(data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰뎾()).ToString)
        Program.Settings(StringTable.됙뎩()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰뎱()).ToString
        Program.Settings(StringTable.됙돴()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰돣()).ToString
        Program.Settings(StringTable.됙뎟()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰뎡()).ToString
        Program.Settings(StringTable.됙돦()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰돀()).ToString
        Program.Settings(StringTable.됙돫()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰뎴()).ToString
        Program.Settings(StringTable.됙돘()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰뎭()).ToString
        Program.Settings(StringTable.됙돖()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰됝()).ToString
        Program.Settings(StringTable.됙돠()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰됌()).ToString
        Program.Settings(StringTable.됙돒()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰돚()).ToString
        Program.Settings(StringTable.돰뎨()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰돓()).ToString
        Program.Settings(StringTable.돰됛()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰돤()).ToString
        Program.Settings(StringTable.돰돰()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰돟()).ToString
        Program.Settings(StringTable.돰돼()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰뎪()).ToString
        Program.Settings(StringTable.됙돈()) = data.Tables(StringTable.됈됂()).Rows(0)(StringTable.돰됖()).ToString

        ' Third group, from table StringTable.돰돫(), with one decrypted value at 582.
        Program.Settings(StringTable.돰됍()) = data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰뎲()).ToString
        Program.Settings(StringTable.됈됄()) = data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰돡()).ToString
        Program.Settings(StringTable.됈돖()) = Program.Encryptor.Decrypt(data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰뎾()).ToString)
        Program.Settings(StringTable.됈돈()) = data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰뎟()).ToString
        Program.Settings(StringTable.됈돴()) = data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰됅()).ToString
        Program.Settings(StringTable.돰뎻()) = data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰뎸()).ToString
        Program.Settings(StringTable.돰돗()) = data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰됄()).ToString
        Program.Settings(StringTable.돰돯()) = data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰돘()).ToString
        Program.Settings(StringTable.돰됇()) = data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰돖()).ToString
        Program.Settings(StringTable.도()) = data.Tables(StringTable.돰돫()).Rows(0)(StringTable.돰돒()).ToString

        ' Fourth group, from table StringTable.돰돈(). Here each column has the same name as its
        ' settings key.
        Program.Settings(StringTable.돰뎠()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.돰뎠()).ToString
        Program.Settings(StringTable.됈돾()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.됈돾()).ToString
        Program.Settings(StringTable.뎨뎳()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.뎨뎳()).ToString
        Program.Settings(StringTable.뎨돔()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.뎨돔()).ToString
        Program.Settings(StringTable.뎨됆()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.뎨됆()).ToString
        Program.Settings(StringTable.돰됉()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.돰됉()).ToString
        Program.Settings(StringTable.됙됅()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.됙됅()).ToString
        Program.Settings(StringTable.됙돎()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.됙돎()).ToString
        Program.Settings(StringTable.됙됕()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.됙됕()).ToString
        Program.Settings(StringTable.됙돋()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.됙돋()).ToString
        Program.Settings(StringTable.돰돸()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.돰돸()).ToString
        Program.Settings(StringTable.됙돥()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.됙돥()).ToString
        Program.Settings(StringTable.뎨뎪()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.뎨뎪()).ToString
        Program.Settings(StringTable.됔()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.됔()).ToString
        Program.Settings(StringTable.뎨뎫()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.뎨뎫()).ToString
        Program.Settings(StringTable.뎨돭()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.뎨돭()).ToString
        Program.Settings(StringTable.뎨됉()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.뎨됉()).ToString
        Program.Settings(StringTable.뎨돱()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.뎨돱()).ToString
        Program.Settings(StringTable.뎨뎧()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.뎨뎧()).ToString
        Program.Settings(StringTable.돰돕()) = data.Tables(StringTable.돰돈()).Rows(0)(StringTable.돰돕()).ToString

        ' Fifth group, from table StringTable.돰돠(), also read with the key as the column name.
        Program.Settings(StringTable.돰돊()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰돊()).ToString
        Program.Settings(StringTable.돰된()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰된()).ToString
        Program.Settings(StringTable.돰뎮()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰뎮()).ToString
        Program.Settings(StringTable.돰됊()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰됊()).ToString
        Program.Settings(StringTable.돰뎿()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰뎿()).ToString
        Program.Settings(StringTable.돰뎞()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰뎞()).ToString
        Program.Settings(StringTable.돰뎣()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰뎣()).ToString
        Program.Settings(StringTable.돰돲()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰돲()).ToString
        Program.Settings(StringTable.돰뎬()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰뎬()).ToString
        Program.Settings(StringTable.돰돇()) = data.Tables(StringTable.돰돠()).Rows(0)(StringTable.돰돇()).ToString

        ' From here on defaults are filled in: a value that is Nothing or equal to the seed is
        ' replaced. Or evaluates both sides each time.
        If Program.Settings(StringTable.돰뎻()) Is Nothing Or Program.Settings(StringTable.돰뎻()) = StringTable.돸() Then
            Program.Settings(StringTable.돰뎻()) = StringTable.돰뎩()
        End If

        If Program.Settings(StringTable.뎨됖()) Is Nothing Or Program.Settings(StringTable.뎨됖()) = StringTable.돸() Then
            ' The default here is the number 0, not text.
            Program.Settings(StringTable.뎨됖()) = 0
        End If

        If Program.Settings(StringTable.됈()) Is Nothing Or Program.Settings(StringTable.됈()) = StringTable.돸() Then
            ' The default here is Boolean False.
            Program.Settings(StringTable.됈()) = False
        End If

        ' These four checks compare against StringTable.됈뎠() rather than the seed and reset a
        ' match to the seed.
        If Program.Settings(StringTable.뎨됈()) Is Nothing Or Program.Settings(StringTable.뎨됈()) = StringTable.됈뎠() Then
            Program.Settings(StringTable.뎨됈()) = StringTable.돸()
        End If

        If Program.Settings(StringTable.뎨됛()) Is Nothing Or Program.Settings(StringTable.뎨됛()) = StringTable.됈뎠() Then
            Program.Settings(StringTable.뎨됛()) = StringTable.돸()
        End If

        If Program.Settings(StringTable.됙돂()) Is Nothing Or Program.Settings(StringTable.됙돂()) = StringTable.됈뎠() Then
            Program.Settings(StringTable.됙돂()) = StringTable.돸()
        End If

        If Program.Settings(StringTable.뎨뎣()) Is Nothing Or Program.Settings(StringTable.뎨뎣()) = StringTable.됈뎠() Then
            Program.Settings(StringTable.뎨뎣()) = StringTable.돸()
        End If

        ' The result is True only for an exact match with StringTable.뎨뎰(). Any other value, the
        ' seed included, gives False.
        If Program.Settings(StringTable.됈돾()) = StringTable.뎨뎰() Then
            Program.Settings(StringTable.됈돾()) = True
        Else
            Program.Settings(StringTable.됈돾()) = False
        End If

        ' A value of 0 or StringTable.됈뎠() is reset to the seed.
        If Program.Settings(StringTable.됙됐()) = 0 Or Program.Settings(StringTable.됙됐()) = StringTable.됈뎠() Then
            Program.Settings(StringTable.됙됐()) = StringTable.돸()
        End If

        If Program.Settings(StringTable.뎨뎳()) Is Nothing Or Program.Settings(StringTable.뎨뎳()) = StringTable.돸() Then
            ' The default comes from StringTable.뎨돣().
            Program.Settings(StringTable.뎨뎳()) = StringTable.뎨돣()
        End If

        If Program.Settings(StringTable.됙돎()) Is Nothing Or Program.Settings(StringTable.됙돎()) = StringTable.돸() Then
            ' The default is the negative number -7.
            Program.Settings(StringTable.됙돎()) = -7
        End If

        If Program.Settings(StringTable.됙돋()) Is Nothing Or Program.Settings(StringTable.됙돋()) = StringTable.돸() Then
            Program.Settings(StringTable.됙돋()) = 0
        End If

        If Program.Settings(StringTable.됙됕()) Is Nothing Or Program.Settings(StringTable.됙됕()) = StringTable.돸() Then
            ' The default is 365.
            Program.Settings(StringTable.됙됕()) = 365
        End If

        If Program.Settings(StringTable.돰돸()) Is Nothing Or Program.Settings(StringTable.돰돸()) = StringTable.돸() Then
            ' The default is 30.
            Program.Settings(StringTable.돰돸()) = 30
        End If

        If Program.Settings(StringTable.뎨돱()) Is Nothing Or Program.Settings(StringTable.뎨돱()) = StringTable.돸() Then
            Program.Settings(StringTable.뎨돱()) = 0
        End If

        If Program.Settings(StringTable.뎨뎧()) Is Nothing Or Program.Settings(StringTable.뎨뎧()) = StringTable.돸() Then
            Program.Settings(StringTable.뎨뎧()) = 0
        End If

        If Program.Settings(StringTable.뎨뎪()) Is Nothing Or Program.Settings(StringTable.뎨뎪()) = StringTable.돸() Then
            ' These three keys default to Boolean False.
            Program.Settings(StringTable.뎨뎪()) = False
        End If

        If Program.Settings(StringTable.됙돠()) Is Nothing Or Program.Settings(StringTable.됙돠()) = StringTable.돸() Then
            Program.Settings(StringTable.됙돠()) = False
        End If

        If Program.Settings(StringTable.됙돒()) Is Nothing Or Program.Settings(StringTable.됙돒()) = StringTable.돸() Then
            Program.Settings(StringTable.됙돒()) = False
        End If

        If Program.Settings(StringTable.됙돈()) Is Nothing Or Program.Settings(StringTable.됙돈()) = StringTable.돸() Then
            ' These three keys default to 0.
            Program.Settings(StringTable.됙돈()) = 0
        End If

        If Program.Settings(StringTable.돰뎨()) Is Nothing Or Program.Settings(StringTable.돰뎨()) = StringTable.돸() Then
            Program.Settings(StringTable.돰뎨()) = 0
        End If

        If Program.Settings(StringTable.돰돰()) Is Nothing Or Program.Settings(StringTable.돰돰()) = StringTable.돸() Then
            Program.Settings(StringTable.돰돰()) = 0
        End If

        ' Two remaps of the same key run in order, and the second check sees the result of the
        ' first. StringTable.뎨뎰() becomes StringTable.됈돔(), and StringTable.돰돴() becomes
        ' StringTable.됈뎠().
        If Program.Settings(StringTable.됙돦()) = StringTable.뎨뎰() Then
            Program.Settings(StringTable.됙돦()) = StringTable.됈돔()
        End If

        If Program.Settings(StringTable.됙돦()) = StringTable.돰돴() Then
            Program.Settings(StringTable.됙돦()) = StringTable.됈뎠()
        End If

        If Program.Settings(StringTable.됈돴()) Is Nothing Or Program.Settings(StringTable.됈돴()) = StringTable.돸() Then
            ' The default comes from StringTable.돰돦().
            Program.Settings(StringTable.됈돴()) = StringTable.돰돦()
        End If

    End Function

End Class


''' <summary>
''' Turns text into Base64 TripleDES ciphertext and back. The key is the MD5 hash of one shared
''' passphrase, and Encrypt and Decrypt set the same key and mode, so either one reverses the other.
''' Md5Hex is a separate hex digest over UTF-8 bytes.
''' </summary>
Public NotInheritable Class TextCipher

    ''' <summary>
    ''' These providers are kept per instance and reused. Key and Mode are set again on every call.
    ''' </summary>
    Private tripleDes As New TripleDESCryptoServiceProvider
    Private hashProvider As New MD5CryptoServiceProvider
    ''' <summary>
    ''' Shared, so every instance derives the same key.
    ''' </summary>
    Private Shared passphrase As String = StringTable.돰돆()

    Public Function HashKey(text As String) As Byte()
        ' MD5 yields 16 bytes, which TripleDES accepts as a two-part key.
        Return hashProvider.ComputeHash(Encoding.ASCII.GetBytes(text))
    End Function

    Public Function Encrypt(text As String) As String
        ' Empty text returns the seed without encrypting. Nothing throws at .Length.
        If text.Length = 0 Then Return StringTable.돸()
        tripleDes.Key = HashKey(passphrase)
        ' ECB uses no IV, so the same key alone decrypts the result. The provider's default
        ' padding rounds the UTF-8 bytes up to 8-byte blocks.
        tripleDes.Mode = CipherMode.ECB
        Dim buffer As Byte() = Encoding.UTF8.GetBytes(text)
        Return Convert.ToBase64String(tripleDes.CreateEncryptor().TransformFinalBlock(buffer, 0, buffer.Length))
    End Function

    Public Function Decrypt(text As String) As String
        ' Empty text returns StringTable.돸() without decrypting.
        If text.Length = 0 Then Return StringTable.돸()
        ' Bad Base64, a wrong key or bad padding all land in the Catch. After the message box the
        ' method returns the same value as for empty input, so callers cannot tell the two apart.
        Try
            tripleDes.Key = HashKey(passphrase)
            tripleDes.Mode = CipherMode.ECB
            ' Input must be the Base64 form produced by Encrypt.
            Dim buffer As Byte() = Convert.FromBase64String(text)
            Return Encoding.UTF8.GetString(tripleDes.CreateDecryptor().TransformFinalBlock(buffer, 0, buffer.Length))
        Catch ex As Exception
            MsgBox(StringTable.돰돩())
        End Try
        Return StringTable.돸()
    End Function

    Public Function Md5Hex(text As String) As String
        Using hasher As MD5 = MD5.Create()
            Dim hash As Byte() = hasher.ComputeHash(Encoding.UTF8.GetBytes(text))
            Dim builder As New StringBuilder()
            For index As Integer = 0 To hash.Length - 1
                ' Each of the 16 hash bytes is appended in the format given by StringTable.돰됆().
                builder.Append(hash(index).ToString(StringTable.돰됆()))
            Next
            Return builder.ToString()
        End Using
    End Function

End Class
End Namespace
