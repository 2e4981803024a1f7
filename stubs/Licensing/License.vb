''' <summary>
''' Stand-in for the maker's licence client and its licence server, which cannot be had here. It
''' holds only the members that Start.vb calls. The server always refuses: no key registers, no
''' licence is saved and every trial is answered as already used.
''' </summary>
Public Class License
    Public Property Key As String

    ''' <summary>The stand-in server is on this machine, so it is always reachable.</summary>
    Public Shared Function CheckInternet(ShowMessage As Boolean) As Boolean
        Return True
    End Function

    Public Shared Function CheckLicenseServer(ShowMessage As Boolean) As Boolean
        Return True
    End Function

    ''' <summary>Keeps the key it was given and refuses it.</summary>
    Public Function RegisterKey(Key As String, ProductId As String, Version As String, Details As String) As Boolean
        Me.Key = Key
        Return False
    End Function

    Public ReadOnly Property IsExpired As Boolean
        Get
            Return True
        End Get
    End Property

    Public Function SaveLicense() As Boolean
        Return False
    End Function
End Class

''' <summary>Stand-in for the trial service; it refuses every trial.</summary>
Public Class RegisterTrial
    Public Function GenerateTrialKey(ProductId As String, Days As Integer, Details As String, ShowMessage As Boolean, Mode As Integer) As String
        Return "Already Trial Used"
    End Function
End Class
