''' <summary>
''' Carries one transponder passing from a decoder to the queue. TimeInSeconds holds a scaled
''' integer, for example the LAN decoder stores 12.345 s as 12345.
''' </summary>
Public Class PassingDataMylaps
    Public Property ReciveDateTime As DateTime
    Public Property DecoderID As Int32
    Public Property RecordSeqNum As UInt32
    Public Property TransponderNumber As String
    Public Property TimeInSeconds As Int64
    Public Property NumberOfHit As Int32
    Public Property SignalStrength As Int32
    Public Property PassingStatus As Int32
    Public Property TransponderCode As String
End Class
