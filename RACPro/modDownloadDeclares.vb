''' <summary>
''' Declares data shapes for downloaded records: a header, per-entry event, speed, distance and time
''' values, GPS fixes, and a real-time GPS distance pair, all held as strings. The single-record
''' structures hold one value per field. The COMPACT variants hold one List(Of String) per field
''' instead, so a record spans the same index in each list. Those List fields start as Nothing and
''' must be created before anything is added.
''' </summary>
Module modDownloadDeclares

    Public Structure realTimeGPS
        Dim secondDistance As String
        Dim bottomDistance As String
    End Structure

    Public Structure tmpDataEntries
        Dim eventCode As String
        Dim speed As String
        Dim distance As String
        Dim time As String
        Dim elapsedTime As String
    End Structure
    ''' <summary>
    ''' List fields are references, so copying this structure copies only the list references, and
    ''' both copies then share and change the same lists.
    ''' </summary>
    Public Structure tmpDataEntriesCOMPACT
        Dim eventCode As List(Of String)
        Dim speed As List(Of String)
        Dim intervalDistance As List(Of String)
        Dim totaldistance As List(Of String)
        Dim time As List(Of String)
        Dim elapsedTime As List(Of String)
    End Structure

	Public Structure tmpGPSinfo
		Dim UTC As String
		Dim utcFraction As String
		Dim latitudeDirection As String
		Dim longitudeDirection As String
		Dim fix As String
		Dim satellites As String
		Dim HDOP As String
        Dim assembledLatitude As String
        Dim assembledLongitude As String
	End Structure
    Public Structure tmpGPSinfoCOMPACT
        Dim UTC As List(Of String)
        Dim utcFraction As List(Of String)
        Dim latitudeDirection As List(Of String)
        Dim longitudeDirection As List(Of String)
        Dim fix As List(Of String)
        Dim satellites As List(Of String)
        Dim HDOP As List(Of String)
        Dim latitude As List(Of String)
        Dim longitude As List(Of String)
        Dim assembledLatitude As List(Of String)
        Dim assembledLongitude As List(Of String)
    End Structure

	
	Public Structure tmpHeader
		Dim eventCode As String
		Dim surveyNumber As String
		Dim dmiRevision As String
		Dim dataEntryLength As String
		Dim gpsDefinition As String
		Dim dateRecorded As String
		Dim other As String
	End Structure
	
End Module
