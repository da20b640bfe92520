' Installer class that setup tooling finds through RunInstaller. During Install it runs the base
' step and then widens the access list of a folder under the machine-wide application data
' directory. It does this in two read-modify-write rounds, one for the built-in Users group and
' one for Power Users: each round reads the folder's security, adds one allow rule and writes it
' back. Commit, Rollback and Uninstall only defer to the base Installer, so this class never
' removes the rules.
Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.IO
Imports System.Security.AccessControl

Namespace ConfigTool
<RunInstaller(True)> Public Class AppInstaller
    Inherits System.Configuration.Install.Installer

    ''' <summary>
    ''' Created by InitializeComponent in the constructor and released in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even when disposing the container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Standard Install Method
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Install(savedState As System.Collections.IDictionary)
        ' Any statement that throws is skipped and the next line runs. For instance, reading the
        ' security of a folder that does not exist fails this way, so Install ends without
        ' reporting the failure and the base install step stands.
        On Error Resume Next
        MyBase.Install(savedState)

        ' The folder is not created here, so it must already exist for either rule to be applied.
        Dim dpaths = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Cysatra\"
        Dim dirinfo As New DirectoryInfo(dpaths)
        Dim dirsec As DirectorySecurity = dirinfo.GetAccessControl()
        ' The rule grants read, write, append, delete, execute and attribute rights, but neither
        ' ChangePermissions nor TakeOwnership. ContainerInherit and ObjectInherit with
        ' NoPropagateInherit carry it to the folder's direct files and subfolders but not deeper.
        dirsec.AddAccessRule(New FileSystemAccessRule(New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.BuiltinUsersSid, Nothing), FileSystemRights.ReadData Or FileSystemRights.WriteData Or FileSystemRights.AppendData Or FileSystemRights.ReadExtendedAttributes Or FileSystemRights.WriteExtendedAttributes Or FileSystemRights.ExecuteFile Or FileSystemRights.ReadAttributes Or FileSystemRights.WriteAttributes Or FileSystemRights.Delete Or FileSystemRights.ReadPermissions Or FileSystemRights.Synchronize, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.NoPropagateInherit, AccessControlType.Allow))
        dirinfo.SetAccessControl(dirsec)

        ' The ACL is read again so that the second rule is added to what was just written. Groups
        ' are named by their well-known identifiers, which are the same in every language.
        dirsec = dirinfo.GetAccessControl()
        dirsec.AddAccessRule(New FileSystemAccessRule(New System.Security.Principal.SecurityIdentifier(System.Security.Principal.WellKnownSidType.BuiltinPowerUsersSid, Nothing), FileSystemRights.ReadData Or FileSystemRights.WriteData Or FileSystemRights.AppendData Or FileSystemRights.ReadExtendedAttributes Or FileSystemRights.WriteExtendedAttributes Or FileSystemRights.ExecuteFile Or FileSystemRights.ReadAttributes Or FileSystemRights.WriteAttributes Or FileSystemRights.Delete Or FileSystemRights.ReadPermissions Or FileSystemRights.Synchronize, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.NoPropagateInherit, AccessControlType.Allow))
        dirinfo.SetAccessControl(dirsec)

    End Sub

    ''' <summary>
    ''' Standard Commit Method
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Commit(savedState As System.Collections.IDictionary)
        MyBase.Commit(savedState)
    End Sub

    ''' <summary>
    ''' Standard Rollback Method
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Rollback(savedState As System.Collections.IDictionary)
        MyBase.Rollback(savedState)
    End Sub

    ''' <summary>
    ''' Standard Uninstall Method
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Uninstall(savedState As System.Collections.IDictionary)
        MyBase.Uninstall(savedState)
    End Sub

End Class
End Namespace
