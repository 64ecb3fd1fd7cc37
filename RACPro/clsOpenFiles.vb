''' <summary>
''' Opens a study file into frmStudy MDI children, choosing the loader by file extension. A .tmp
''' file is scanned for numbered record markers and gets one form per record, each given its byte
''' range. A .wrp or .rac file loads into the single studyForm. Afterwards the shared tail
''' re-enables the main window, honours studyForm's cancelOpen, records the file as recent and sets
''' lastOpenDirectory. It then returns the forms, or Nothing on cancel or failure.
''' </summary>
Public Class clsOpenFiles
    Public Function openFiles(filePath As String, Optional hideForm As Boolean = False) As frmStudy()
        Dim studyForm As New frmStudy()
        Dim formArray(0) As frmStudy
        Dim alreadyMade As Boolean = False

        studyForm.MdiParent = frmMainMDI

        ' LCase makes the extension match case-insensitive, so ".RAC" is handled like ".rac".
        Select Case LCase(IO.Path.GetExtension(filePath))
            Case ".tmp"
                ' File.Open without a share mode opens with no sharing, so this reader must be closed
                ' before the forms get the path.
                Dim rawDataReader As New System.IO.BinaryReader(System.IO.File.Open(filePath, IO.FileMode.Open, IO.FileAccess.Read))
                ' ReadByte yields at most 255, so record numbers stop at 255 and these 256-entry
                ' tables cannot overflow.
                Dim recordStartLocation(0 To 255) As Integer
                Dim recordStopLocation(0 To 255) As Integer
                Dim currentFile As Short

                currentFile = 0

                If rawDataReader.BaseStream.Length = 0 Then
                    rawDataReader.Close()

                    MsgBox("No counts found.")
                    openFiles = Nothing
                    Exit Function
                End If

                Dim chunkInfo As Byte() = rawDataReader.ReadBytes(3)
                ' CInt makes the sum Integer, so three bytes can reach 341 without Byte overflow.
                ' A file shorter than 3 bytes scores 0 and is rejected.
                Select Case If(chunkInfo.Length < 3, 0, CInt(chunkInfo(0)) + chunkInfo(1) + chunkInfo(2))
                    Case 341
                        ' Rewinding lets the scan below find record 1 at offset 0.
                        rawDataReader.BaseStream.Position = 0
                    Case Else
                        'not a valid file
                        rawDataReader.Close()
                        studyForm.Close()

                        MsgBox("Invalid TMP file.")
                        openFiles = Nothing
                        Exit Function
                End Select

                Do
                    Dim scanStart As Long = rawDataReader.BaseStream.Position
                    ' A record starts with two 170 bytes followed by the next expected record
                    ' number, so records must appear as 1, 2, 3 in order. AndAlso stops reading at
                    ' the first mismatch.
                    If rawDataReader.BaseStream.ReadByte = 170 AndAlso rawDataReader.BaseStream.ReadByte = 170 AndAlso rawDataReader.BaseStream.ReadByte = (currentFile + 1) Then
                        'if find a chunk start...enter into loop and search for file end
                        recordStartLocation(currentFile) = rawDataReader.BaseStream.Position - 3
                        ' The previous record ends 2 bytes before this marker. Markers at offsets
                        ' 0 and 100 give record 0 the range 0 to 98.
                        If currentFile > 0 Then recordStopLocation(currentFile - 1) = recordStartLocation(currentFile) - 2
                        currentFile = currentFile + 1
                    Else
                        ' On a mismatch the scan moves forward by exactly one byte from where this
                        ' attempt began, so markers at any offset are found.
                        rawDataReader.BaseStream.Position = scanStart + 1
                    End If

                Loop Until rawDataReader.BaseStream.Position = rawDataReader.BaseStream.Length

                'handle no records
                If currentFile = 0 Then
                    rawDataReader.Close()
                    studyForm.Close()

                    MsgBox("No counts found.")
                    openFiles = Nothing
                    Exit Function
                End If

                ' The last record runs to the end of the file.
                recordStopLocation(currentFile - 1) = rawDataReader.BaseStream.Length()

                rawDataReader.Close()

                ReDim formArray(0 To currentFile - 1)

                For x As Int16 = 0 To currentFile - 1
                    Dim newFileForm As New frmStudy

                    formArray(x) = newFileForm
                    newFileForm.MdiParent = frmMainMDI
                    ' Each form loads only its own byte range of the shared file.
                    newFileForm.openTMPCompact(filePath, recordStartLocation(x), recordStopLocation(x))
                    If Not hideForm Then
                        newFileForm.Show()
                    End If
                Next

                ' Prevents studyForm from also being shown below.
                alreadyMade = True

            Case ".wrp"
                formArray(0) = studyForm
                studyForm.openWRPCOMPACT(filePath)
            Case ".rac"
                formArray(0) = studyForm
                If hideForm Then
                    studyForm.openNewFormatTESTINGcompact(filePath, True)
                Else
                    studyForm.openNewFormatTESTINGcompact(filePath, True)
                End If
            ' Any other extension loads nothing but still reaches the shared steps below, leaving
            ' formArray(0) as Nothing.
            Case Else

        End Select

        ' The main window is re-enabled on every path that reaches here, including cancel.
        frmMainMDI.Enabled = True
        ' Only studyForm's cancel state is checked, so .tmp forms are returned whatever it holds.
        If studyForm.cancelOpen = True Then
            studyForm.Close()
            openFiles = Nothing
        Else
            If Not hideForm Then
                ' Hidden opens are kept out of the recent-file list, but lastOpenDirectory below
                ' is updated either way.
                addRecentFile(filePath)
            End If
            lastOpenDirectory = System.IO.Path.GetDirectoryName(filePath)
            If Not hideForm And Not alreadyMade Then
                studyForm.Show()
            End If
            openFiles = formArray
        End If

    End Function
End Class
