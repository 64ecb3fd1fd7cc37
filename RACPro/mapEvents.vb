''' <summary>
''' Groups a file path, an event number and a pushpin path, all strings set together by the Friend
''' constructor.
''' </summary>
Public Class mapEvents
    Friend filePath As String
    Friend eventNumber As String
    Friend pushpinPath As String
    Friend Sub New(ByVal m_filePath As String, ByVal m_eventNumber As String, ByVal m_pushpinPath As String)
        eventNumber = m_eventNumber
        filePath = m_filePath
        pushpinPath = m_pushpinPath
    End Sub
End Class
