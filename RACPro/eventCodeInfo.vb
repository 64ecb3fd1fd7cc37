''' <summary>
''' Holds an event code together with a pushpin path and a MapPoint symbol; the constructor stores
''' its three arguments unchanged in the public fields.
''' </summary>
Public Class eventCodeInfo
    Public eventCode As String
    Public pushpinPath As String
    Public pushpinSymbol As MapPoint.Symbol

    Public Sub New(ByVal m_eventCode As String, ByVal m_pushpinPath As String, ByVal m_pushpinSymbol As MapPoint.Symbol)
        Me.eventCode = m_eventCode
        Me.pushpinPath = m_pushpinPath
        Me.pushpinSymbol = m_pushpinSymbol
    End Sub
End Class
