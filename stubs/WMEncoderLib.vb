' Stand-in for Windows Media Encoder, a device and an encoder program that cannot be had here.
' There is no sound device, so a take is silence: while the encoder runs it writes zero bytes
' to its output file at the bit rate of the source group's profile.
Namespace WMEncoderLib
    Public Enum WMENC_SOURCE_TYPE
        WMENC_AUDIO = 1
    End Enum

    Public Class WMEncoder
        Public ReadOnly SourceGroupCollection As New IWMEncSourceGroupCollection
        Public ReadOnly ProfileCollection As New List(Of IWMEncProfile) From {
            New IWMEncProfile With {.Name = "Windows Media Audio 8 for Dial-up Modem (CD quality, 64 Kbps)", .Bitrate = 64000}}
        Public ReadOnly File As New IWMEncFile
        Public ReadOnly Statistics As New IWMEncStatistics With {.Take = Me}
        Friend Profile As IWMEncProfile
        Friend Written As Long
        Friend ReadOnly Clock As New Stopwatch
        Private Output As IO.FileStream
        Private Ticker As Threading.Timer

        Public Sub Start()
            Profile = SourceGroupCollection(0).Profile
            Output = New IO.FileStream(File.LocalFileName, IO.FileMode.Create)
            Clock.Start()
            Ticker = New Threading.Timer(AddressOf WriteDue, Nothing, 100, 100)
        End Sub

        Public Sub [Stop]()
            Ticker.Dispose()
            SyncLock Me
                WriteDue(Nothing)
                Clock.Stop()
                Output.Close()
            End SyncLock
        End Sub

        ' Writes the silence that is due by the time the take has run.
        Private Sub WriteDue(State As Object)
            SyncLock Me
                If Not Clock.IsRunning Then Return
                Dim Due As Long = CLng(Clock.Elapsed.TotalSeconds * Profile.Bitrate / 8)
                Output.Write(New Byte(CInt(Due - Written)) {}, 0, CInt(Due - Written))
                Written = Due
            End SyncLock
        End Sub
    End Class

    Public Class IWMEncProfile
        Public Name As String
        Friend Bitrate As Integer
    End Class

    Public Class IWMEncSourceGroupCollection
        Inherits List(Of IWMEncSourceGroup)

        Public Overloads Function Add(Name As String) As IWMEncSourceGroup
            Add(New IWMEncSourceGroup)
            Return Me(Count - 1)
        End Function
    End Class

    Public Class IWMEncSourceGroup
        Public Profile As Object

        Public Function AddSource(SourceType As WMENC_SOURCE_TYPE) As IWMEncSource
            Return New IWMEncSource
        End Function
    End Class

    Public Class IWMEncSource
        ' There is no sound device to take the input from.
        Public Sub SetInput(Input As String, Scheme As String, StreamName As String)
        End Sub
    End Class

    Public Class IWMEncFile
        Public LocalFileName As String
    End Class

    Public Class IWMEncStatistics
        Friend Take As WMEncoder

        Public Function StreamOutputStats(SourceType As WMENC_SOURCE_TYPE, MediaIndex As Short, BitrateIndex As Short) As IWMEncOutputStats
            SyncLock Take
                Return New IWMEncOutputStats With {.ByteCount = Take.Written / 10000D}
            End SyncLock
        End Function
    End Class

    ' The take as it stands. ByteCount is a CURRENCY value, the count divided by 10,000.
    Public Class IWMEncOutputStats
        Public ByteCount As Decimal
    End Class
End Namespace
