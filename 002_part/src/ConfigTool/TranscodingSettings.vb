Imports System.IO
Imports System.Reflection
Imports System.Xml

Namespace ConfigTool
''' <summary>
''' Provides functions to import and export, save and read config data.
''' </summary>
Public Class TranscodingSettings

    ''' <summary>
    ''' Each value is {file name, control type, default value}; ReadConfig and WriteConfig read
    ''' index 0, ReadConfig reads index 1 and GetDefaultValues reads index 2.
    ''' </summary>
    Public Shared ConfigControlDefaultDictionary As Dictionary(Of String, String())
    Public Shared ConfigControlList As String()

    ''' <summary>
    ''' Runs on first use of the class, so the profile must already be readable from
    ''' Common.Settings; call SetConfigDictionary again after the profile changes.
    ''' </summary>
    Shared Sub New()
        SetConfigDictionary()
    End Sub

    ''' <summary>
    ''' Sets the dictionary of config definitions and the list of config names for the current profile
    ''' </summary>
    Public Shared Sub SetConfigDictionary()
        ' Built locally and assigned only at the end, so the shared dictionary is replaced whole
        ' rather than filled in place.
        Dim SetsDictionary = New Dictionary(Of String, String())

        ' If the profile matches none of the groups, the dictionary ends up empty and
        ' ConfigControlList keeps its previous value.
        If Common.Settings.GetValue(Strings2.ProfileKey) = Strings2.ProfileHtml Or Common.Settings.GetValue(Strings2.ProfileKey) = Strings2.ProfilePlain Or Common.Settings.GetValue(Strings2.ProfileKey) = Strings2.ProfileTemplate Then

            SetsDictionary.Add(Strings2.HeaderTemplateKey, {Strings2.HeaderTemplateFile, Strings2.ControlTypeFile, Strings2.HeaderTemplateDefault})
            SetsDictionary.Add(Strings2.FooterTemplateKey, {Strings2.FooterTemplateFile, Strings2.ControlTypeFile, Strings2.FooterTemplateDefault})
            SetsDictionary.Add(Strings2.SignatureTemplateKey, {Strings2.SignatureTemplateFile, Strings2.ControlTypeFile, Strings2.SignatureTemplateDefault})

            SetsDictionary.Add(Strings2.StyleTemplateKey, {Strings2.StyleTemplateFile, Strings2.ControlTypeFile, Strings2.StyleTemplateDefault})
            ' ControlTypeText entries carry NoValue as file name; ReadConfig and WriteConfig touch a
            ' file only when that name has nonzero length.
            SetsDictionary.Add(Strings2.CharsetKey, {Strings2.NoValue, Strings2.ControlTypeText, Strings2.CharsetDefault})
            SetsDictionary.Add(Strings2.LineEndingKey, {Strings2.NoValue, Strings2.ControlTypeText, Strings2.LineEndingDefault})
            SetsDictionary.Add(Strings2.EncodingKey, {Strings2.NoValue, Strings2.ControlTypeText, Strings2.EncodingDefault})
            SetsDictionary.Add(Strings2.MaxLineLengthKey, {Strings2.NoValue, Strings2.ControlTypeText, Strings2.MaxLineLengthDefault})

            ' Order here does not matter because the list is sorted at the end of the method.
            ConfigControlList = {Strings2.NoValue, Strings2.ConfigName01, Strings2.ConfigName02, Strings2.ConfigName03, Strings2.ConfigName04, Strings2.ConfigName05, Strings2.ConfigName06, Strings2.ConfigName07, Strings2.ConfigName08, Strings2.ConfigName09, Strings2.ConfigName10, Strings2.ConfigName11, Strings2.ConfigName12, Strings2.ConfigName13, Strings2.ConfigName14, Strings2.ConfigName15,
             Strings2.ConfigName16, Strings2.ConfigName17, Strings2.ConfigName18, Strings2.ConfigName19, Strings2.ConfigName20, Strings2.ConfigName21, Strings2.ConfigName22, Strings2.ConfigName23, Strings2.ConfigName24, Strings2.ConfigName25, Strings2.ConfigName26, Strings2.ConfigName27, Strings2.ConfigName28, Strings2.ConfigName29, Strings2.ConfigName30, Strings2.ConfigName31,
             Strings2.ConfigName32, Strings2.ConfigName33, Strings2.ConfigName34, Strings2.ConfigName35, Strings2.ConfigName36, Strings2.ConfigName37, Strings2.ConfigName38, Strings2.ConfigName39, Strings2.ConfigName40, Strings2.ConfigName41, Strings2.ConfigName42, Strings2.ConfigName43, Strings2.ConfigName44, Strings2.ConfigName45, Strings2.ConfigName46, Strings2.ConfigName47, Strings2.ConfigName48, Strings2.ConfigName49, Strings2.ConfigName50, Strings2.ConfigName51, Strings2.ConfigName52}
        End If

        If Common.Settings.GetValue(Strings2.ProfileKey) = Strings2.ProfileSmsApiA Or Common.Settings.GetValue(Strings2.ProfileKey) = Strings2.ProfileSmsApiB Or Common.Settings.GetValue(Strings2.ProfileKey) = Strings2.ProfileSmsModem Then

            SetsDictionary.Add(Strings2.SmsCharsetTemplateKey, {Strings2.SmsCharsetTemplateFile, Strings2.ControlTypeFile, Strings2.SmsCharsetTemplateDefault})
            SetsDictionary.Add(Strings2.SmsMaxLengthKey, {Strings2.NoValue, Strings2.ControlTypeText, Strings2.SmsMaxLengthDefault})

            ConfigControlList = {Strings2.NoValue, Strings2.ConfigName01, Strings2.ConfigName03, Strings2.ConfigName53, Strings2.ConfigName54, Strings2.ConfigName55, Strings2.ConfigName56, Strings2.ConfigName57, Strings2.ConfigName58, Strings2.ConfigName59, Strings2.ConfigName60, Strings2.ConfigName61, Strings2.ConfigName62, Strings2.ConfigName63, Strings2.ConfigName64, Strings2.ConfigName14,
             Strings2.ConfigName20, Strings2.ConfigName21, Strings2.ConfigName22, Strings2.ConfigName23, Strings2.ConfigName24, Strings2.ConfigName25, Strings2.ConfigName26, Strings2.ConfigName27, Strings2.ConfigName28, Strings2.ConfigName29, Strings2.ConfigName30, Strings2.ConfigName31, Strings2.ConfigName32, Strings2.ConfigName33, Strings2.ConfigName34, Strings2.ConfigName36,
             Strings2.ConfigName37, Strings2.ConfigName38, Strings2.ConfigName39, Strings2.ConfigName40, Strings2.ConfigName41, Strings2.ConfigName42, Strings2.ConfigName43, Strings2.ConfigName44, Strings2.ConfigName45, Strings2.ConfigName46, Strings2.ConfigName47, Strings2.ConfigName48, Strings2.ConfigName49, Strings2.ConfigName50, Strings2.ConfigName52}
        End If

        ' Empty config values
        If Common.Settings.GetValue(Strings2.ProfileKey) = Strings2.ProfileEmpty Then

            ' A single placeholder entry keyed by NoValue keeps lookups with NoValue from failing
            ' on the empty profile.
            SetsDictionary.Add(Strings2.NoValue, {Strings2.NoValue, Strings2.NoValue, Strings2.NoValue})
            ConfigControlList = {Strings2.NoValue}

        End If

        ' Array.Sort below uses the default culture-sensitive string comparison.
        ConfigControlDefaultDictionary = SetsDictionary

        ' Sort config names alphabetically
        Array.Sort(ConfigControlList)
    End Sub

    ''' <summary>
    ''' Restores a config value and its file from the defaults
    ''' </summary>
    ''' <param name="File">Config name</param>
    ''' <returns>True on success</returns>
    Public Shared Function ImportDefault(ByVal File As String)
        ' An unknown config name, missing file or missing column is caught below and returns
        ' False.
        Try
            Dim xml As New XmlDocument
            Dim ds As New DataSet
            ' Location is the assembly's file path (CodeBase's file URI loses a slash in
            ' GetDirectoryName under Mono); Uri.LocalPath turns its directory into a plain local
            ' folder path without a trailing separator.
            Dim strExeFilePath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            strExeFilePath = New Uri(strExeFilePath).LocalPath
            Dim configGroup() As String = ConfigControlDefaultDictionary(File)

            ' Copy config files
            If File.Contains(Strings2.ProfileTemplate) Then
                If IO.File.Exists(strExeFilePath & Strings2.PathSeparator & configGroup(0)) Then
                    ' Delete comes first because CopyFile without overwrite throws when the target
                    ' already exists; a missing target has nothing to delete.
                    If IO.File.Exists(Program.Config.PluginPath & Strings2.PathSeparator & configGroup(0)) Then My.Computer.FileSystem.DeleteFile(Program.Config.PluginPath & Strings2.PathSeparator & configGroup(0))
                    My.Computer.FileSystem.CopyFile(strExeFilePath & Strings2.PathSeparator & configGroup(0), Program.Config.PluginPath & Strings2.PathSeparator & configGroup(0))
                End If
            End If

            ' DefaultConfigXmlFile is appended with no PathSeparator, so it must carry its own
            ' leading separator.
            xml.Load(strExeFilePath & Strings2.DefaultConfigXmlFile)
            ds.ReadXml(New XmlTextReader(New System.IO.StringReader(xml.DocumentElement.OuterXml)))

            ' Takes the first row of the default table and the column named after the config.
            Common.Settings.SetValue(File, ds.Tables(Strings2.DefaultConfigTable).Rows(0).Item(File).ToString)
            Common.Settings.Save(False)

        Catch ex As Exception
            ' A file copied above stays copied even when restoring the value fails.
            MsgBox(Strings2.ImportErrorMessage & ex.Message)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Reads config files
    ''' </summary>
    ''' <param name="File">Config name</param>
    ''' <returns>Dictionary with type, value and attributes</returns>
    Public Shared Function ReadConfig(ByVal File As String)
        ' An unknown config name throws here, outside the Try.
        Dim configGroup() As String = ConfigControlDefaultDictionary(File)

        Dim ret = New Dictionary(Of String, String)
        ' The result always holds the type, value and attributes keys.
        ret.Add(Strings2.TypeKey, configGroup(1))

        If Common.Settings.ContainsKey(File) Then
            ret.Add(Strings2.ValueKey, Common.Settings.GetValue(File))
        Else
            ret.Add(Strings2.ValueKey, Strings2.NoValue)
        End If

        Try
            If configGroup(0).Length > 0 Then
                ' Copy default config file to the config folder if missing
                If Not IO.File.Exists(Program.Config.PluginPath & Strings2.PathSeparator & configGroup(0)) Then
                    Dim strExeFilePath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
                    strExeFilePath = New Uri(strExeFilePath).LocalPath
                    ' A missing attribute file is seeded from the program folder before it is
                    ' read.
                    My.Computer.FileSystem.CopyFile(strExeFilePath & Strings2.PathSeparator & configGroup(0), Program.Config.PluginPath & Strings2.PathSeparator & configGroup(0), True)
                End If

                If IO.File.Exists(Program.Config.PluginPath & Strings2.PathSeparator & configGroup(0)) Then
                    ret.Add(Strings2.AttributesKey, IO.File.ReadAllText(Program.Config.PluginPath & Strings2.PathSeparator & configGroup(0)))
                End If
            End If

        Catch ex As Exception
            ' Read errors are only logged; the caller still gets a dictionary with a placeholder
            ' for the attributes.
            Program.Log(Strings2.ReadErrorPrefix & File & Strings2.ReadErrorSeparator & ex.Message)
        End Try

        ' Safe check
        If Not ret.ContainsKey(Strings2.AttributesKey) Then
            ret.Add(Strings2.AttributesKey, Strings2.NoValue)
        End If

        Return ret

    End Function

    ''' <summary>
    ''' Writes to files
    ''' </summary>
    ''' <param name="File">Config name</param>
    ''' <param name="Value">Value to be set</param>
    ''' <param name="Attr">Attributes</param>
    ''' <returns>True</returns>
    Public Shared Function WriteConfig(ByVal File, ByVal Value, ByVal Attr)
        ' The value is saved before the attribute file is written, so a failed write leaves the
        ' new value stored and throws to the caller.
        Dim configGroup() As String = ConfigControlDefaultDictionary(File)
        Common.Settings.SetValue(File, Value)
        Common.Settings.Save(False)

        If configGroup(0).Length > 0 Then
            ' Replaces the whole file, ending it with one newline.
            System.IO.File.WriteAllText(Program.Config.PluginPath & Strings2.PathSeparator & configGroup(0), Attr + Environment.NewLine)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns the default values of all configs
    ''' </summary>
    Public Shared Function GetDefaultValues()
        Dim ret = New Dictionary(Of String, String)

        For Each dicKey In ConfigControlDefaultDictionary
            ' Index 2 holds the default value.
            ret.Add(dicKey.Key, dicKey.Value(2))
        Next

        Return ret

    End Function

End Class
End Namespace
