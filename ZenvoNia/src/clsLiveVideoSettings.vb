' Holds the three live video indices (device, resolution and capture rate) and converts them to
' and from a device|resolution|rate string. ToString writes that form, and LoadfromString reads it
' back after setting every index to 0, so clsFeedSettings can pass the values through as text.
Option Compare Text

Public Class clsLiveVideoSettings
    Friend ErrorNumber As Integer = 0
    Friend ErrorDescription As String = ""
    Private InternalLiveVideoDeviceIndex As Short
    Private InternalLiveVideoResolutionIndex As Integer
    Private InternalLiveVideoCaptureRateIndex As Short

    Public Property LiveVideoDeviceIndex As Short
        Get
            Return InternalLiveVideoDeviceIndex
        End Get
        Set(value As Short)
            InternalLiveVideoDeviceIndex = value
        End Set
    End Property

    Public Property LiveVideoResolutionIndex As Integer
        Get
            Return InternalLiveVideoResolutionIndex
        End Get
        Set(value As Integer)
            InternalLiveVideoResolutionIndex = value
        End Set
    End Property

    Public Property LiveVideoCaptureRateIndex As Short
        Get
            Return InternalLiveVideoCaptureRateIndex
        End Get
        Set(value As Short)
            InternalLiveVideoCaptureRateIndex = value
        End Set
    End Property

    Friend Sub SetDefaultValues()
        InternalLiveVideoDeviceIndex = 0
        InternalLiveVideoResolutionIndex = 0
        InternalLiveVideoCaptureRateIndex = 0
    End Sub

    Public Overrides Function ToString() As String
        Return InternalLiveVideoDeviceIndex.ToString & "|" & InternalLiveVideoResolutionIndex.ToString & "|" & InternalLiveVideoCaptureRateIndex.ToString
    End Function

    Friend Function LoadfromString(ByVal PassedString As String) As Boolean
        ' The error fields are cleared at the start, so after a successful load they read 0 and
        ' empty.
        ErrorNumber = 0
        ErrorDescription = ""

        ' Defaults come first, so each index the parse does not reach stays 0: 3|7 sets device 3
        ' and resolution 7, then index 2 throws and the method returns False with the rate at 0.
        SetDefaultValues()

        Try
            'Being replaced with mysettings
            Dim VarArray() As String
            Dim I As Integer
            VarArray = Split(PassedString, "|")
            I = 0
            InternalLiveVideoDeviceIndex = VarArray(0)
            InternalLiveVideoResolutionIndex = VarArray(1)
            InternalLiveVideoCaptureRateIndex = VarArray(2)
            Return True
        Catch
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            Return False
        End Try
    End Function
End Class
