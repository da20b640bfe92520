' Stand-in for the maker's licence validation, whose secret can't be had here. It accepts no key, so
' every copy is unlicensed: the sender runs in test mode and the front end keeps the profile limit.
' Compiled into the sender (001_App/src/App.vbproj).

''' <summary>
''' The licence check that Program runs at its start.
''' </summary>
Public Class LicenseCheck
    ''' <summary>
    ''' Looks for no key: this stand-in has none it would accept.
    ''' </summary>
    Public Sub Check()
    End Sub

    Public Function IsValid() As Boolean
        Return False
    End Function
End Class
