' Stand-in for the CheckHasp library (HASP/Sentinel dongle and its licence manager), which can't be
' had. Only the members microSHAKE/3D calls. No key and no licence server is reachable, so every
' check refuses with KeyNotFound; nothing passes it.
Public Class CheckHasp

    ''' <summary>
    ''' Results of the check. The first four let the program start (limited by the result).
    ''' </summary>
    Public Enum CheckHaspError
        NoError
        LicenseTerminated
        LicenseReleased
        FunctionDisabled
        KeyNotFound
    End Enum

    ''' <summary>
    ''' Products whose batch code the key is asked for.
    ''' </summary>
    Public Enum jkkBatchCode
        Product
    End Enum

    ' Set only by a login that succeeded; none can, so it stays False.
    Private isLoggedIn As Boolean

    ''' <summary>
    ''' Logs in to the key for progNo (feature) with memory size msize and batch code. No key is
    ''' present, so the result is always KeyNotFound and no session is opened.
    ''' </summary>
    Public Function CheckHasp(progNo As Integer, msize As Integer, batchCode As String) As CheckHaspError
        isLoggedIn = False
        Return CheckHaspError.KeyNotFound
    End Function

    ''' <summary>
    ''' Closes the session opened by CheckHasp: 0 when one was closed, else KeyNotFound's code.
    ''' </summary>
    Public Function HaspLogout() As Integer
        If Not isLoggedIn Then Return CheckHaspError.KeyNotFound
        isLoggedIn = False
        Return 0
    End Function

End Class
