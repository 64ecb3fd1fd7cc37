' Builds the list of serial port names shown to the user, labelled from the Windows registry.
' getDetailedPorts collects the names, has getUSBPorts and then getBluetoothPorts rewrite entries
' in the shared list, applies the optional filter, and finally reorders the list with
' sortComPorts. The tagging passes append text such as " - USB" after a space. parsePortName cuts
' that text off again, so sorting and any later use of the port name still see only the bare
' device name.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Win32

Public Class clsComPortStuff

    Friend Const NO_PORTS_FOUND = "No Ports Found"

    ''' <summary>
    ''' Filter entries are tested against the upper-cased entry, so only upper-case filter text can
    ''' match. Matching is by substring anywhere in the labelled name, so a filter of "USB" drops
    ''' "COM4 - USB". When nothing is found, an empty array is returned.
    ''' </summary>
    Friend Function getDetailedPorts(Optional ByVal filter As List(Of String) = Nothing) As String()
        Dim allPorts As New List(Of String)
        Dim filteredPorts As New List(Of String)

        allPorts = IO.Ports.SerialPort.GetPortNames.ToList()
        allPorts.Sort()

        ' Mono lists only /dev/tty* devices and opens a port name without a folder, such as COM7,
        ' in the working folder, so there the folder's COMn entries are COM ports too.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The regex keeps only names made of COM followed by digits, so "COM7" is added and
            ' "COM7.bak" is not.
            allPorts.AddRange(IO.Directory.GetFiles(".", "COM*").Select(Function(f) IO.Path.GetFileName(f)).Where(Function(f) System.Text.RegularExpressions.Regex.IsMatch(f, "^COM\d+$")))
        End If

        ' USB tagging runs before Bluetooth tagging. Each pass compares whole entries for
        ' equality, so an entry already given a suffix is not matched again by a later pass.
        Call getUSBPorts(allPorts)
        Call getBluetoothPorts(allPorts)

        'handle filter
        If Not IsNothing(filter) Then
            For Each filterName As String In filter
                ' Each filter entry narrows the result of the previous one, so a port is kept only
                ' if it contains none of them.
                allPorts = allPorts.FindAll(Function(x) Not x.ToUpper.Contains(filterName))
            Next
        End If
        ' Sorting after tagging works because parsePortName ignores everything after the first
        ' space.
        Call sortComPorts(allPorts)

        getDetailedPorts = allPorts.ToArray
    End Function

    ''' <summary>
    ''' Keeps the text before the first space, e.g. "COM12 - USB" gives "COM12". With justNumber it
    ''' keeps the digits the name ends with, giving "12" (and "0" for Mono's /dev/ttyS0).
    ''' </summary>
    Friend Function parsePortName(ByVal detailedName As String, Optional ByVal justNumber As Boolean = False) As String
        Dim x As Byte

        ' InStr is 1-based and returns 0 when there is no space. For "COM12 - USB" it gives 6, and
        ' Left keeps the 5 characters before the space.
        x = InStr(detailedName, " ")
        If x > 0 Then
            detailedName = Left(detailedName, x - 1)
        End If

        If justNumber = False Then
            parsePortName = detailedName
        Else
            parsePortName = System.Text.RegularExpressions.Regex.Match(detailedName, "\d*$").Value
        End If
    End Function


    ''' <summary>
    ''' Rank sort: each port goes to the index equal to the count of ports with a smaller trailing
    ''' number. For COM3, COM10 and COM1 the counts are 1, 2 and 0, giving COM1, COM3, COM10.
    ''' Numbers are compared numerically, not as text.
    ''' </summary>
    Private Sub sortComPorts(ByRef allPorts As List(Of String))
        Dim newList(0 To allPorts.Count - 1) As String
        Dim nextPlace As Int16
        Dim thisPort As Byte
        Dim currentPort As Byte

        For p As Integer = 0 To allPorts.Count - 1
            nextPlace = 0
            ' The digit string from parsePortName is converted implicitly to Byte for the numeric
            ' comparison.
            currentPort = parsePortName(allPorts(p), True)
            For u As Int16 = 0 To allPorts.Count - 1
                thisPort = parsePortName(allPorts(u), True)
                If currentPort > thisPort Then
                    nextPlace = nextPlace + 1
                End If
            Next
            newList(nextPlace) = allPorts(p)
        Next

        ' The caller's list is replaced through ByRef, which is how getDetailedPorts sees the new
        ' order.
        allPorts = newList.ToList
    End Sub


    ''' <summary>
    ''' Collects PortName values of FTDI and USB devices from HKLM and labels matching ports " -
    ''' USB". It then does a second scan limited to two vendor/product ID pairs, which labels ports
    ''' " - GEOIV".
    ''' </summary>
    Private Sub getUSBPorts(ByRef allPorts As List(Of String))
        Dim USBPorts As New List(Of String)
        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Enum\FTDIBUS")
        ' Any exception silently abandons the remaining passes. Labels added so far stay, and
        ' regKey is still closed in Finally.
        Try
            If Not IsNothing(regKey) Then
                For Each subKeyName As String In regKey.GetSubKeyNames
                    Dim deepKey As Microsoft.Win32.RegistryKey
                    ' Only instance "0000" of each FTDI device is read. Devices without a PortName
                    ' value are skipped.
                    deepKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Enum\FTDIBUS\" & subKeyName & "\0000\Device Parameters")
                    If Not IsNothing(deepKey) Then
                        If Not IsNothing(deepKey.GetValue("PortName")) Then
                            USBPorts.Add(deepKey.GetValue("PortName"))
                        End If
                        deepKey.Close()
                    End If
                Next
            End If

            ' A missing USB key makes getSubKeyNamesAndClose throw, which ends up in the Catch
            ' below.
            For Each subKeyName As String In getSubKeyNamesAndClose("SYSTEM\CurrentControlSet\Enum\USB")
                Dim deepKey As Microsoft.Win32.RegistryKey
                ' Only instance "0001" of each USB device is read in this first pass.
                deepKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Enum\USB\" & subKeyName & "\0001\Device Parameters")
                If Not IsNothing(deepKey) Then
                    If Not IsNothing(deepKey.GetValue("PortName")) Then
                        USBPorts.Add(deepKey.GetValue("PortName"))
                    End If
                    deepKey.Close()
                End If
            Next

            For x As Integer = 0 To allPorts.Count - 1
                Dim thisPort As String = allPorts.Item(x)
                ' Find returns Nothing when there is no match, and VB treats a Nothing string as
                ' equal to "", so this condition is true only for a listed port.
                If USBPorts.Find(Function(y) y = thisPort) <> "" Then
                    allPorts.Item(x) = allPorts.Item(x) & " - USB"
                End If
            Next

            'also look for 1915
            USBPorts.Clear()
            For Each subKeyName As String In getSubKeyNamesAndClose("SYSTEM\CurrentControlSet\Enum\USB")
                Dim thisDeviceRegKey As Microsoft.Win32.RegistryKey
                thisDeviceRegKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Enum\USB\" & subKeyName)
                ' Unlike the first pass, every instance subkey of each USB device is read here.
                For Each subSubKeyName As String In thisDeviceRegKey.GetSubKeyNames
                    Dim deepKey As Microsoft.Win32.RegistryKey
                    deepKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Enum\USB\" & subKeyName & "\" & subSubKeyName & "\Device Parameters")
                    ' Only device keys whose name contains one of these two vendor/product ID
                    ' pairs contribute port names.
                    If subKeyName.Contains("VID_1915&PID_520F") Then
                        If Not IsNothing(deepKey) Then
                            If Not IsNothing(deepKey.GetValue("PortName")) Then
                                USBPorts.Add(deepKey.GetValue("PortName"))
                            End If
                        End If
                    End If
                    If subKeyName.Contains("VID_16C0&PID_05E1") Then
                        If Not IsNothing(deepKey) Then
                            If Not IsNothing(deepKey.GetValue("PortName")) Then
                                USBPorts.Add(deepKey.GetValue("PortName"))
                            End If
                        End If
                    End If
                    If Not IsNothing(deepKey) Then deepKey.Close()
                Next
                thisDeviceRegKey.Close()
            Next
            For x As Integer = 0 To allPorts.Count - 1
                Dim thisPort As String = allPorts.Item(x)
                If USBPorts.Find(Function(y) y = thisPort) <> "" Then
                    ' The comparison uses the whole entry, so a port already labelled " - USB"
                    ' above is not labelled " - GEOIV".
                    allPorts.Item(x) = allPorts.Item(x) & " - GEOIV"
                End If
            Next


        Catch e As Exception

        Finally
            If Not IsNothing(regKey) Then regKey.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For each Bluetooth-enumerated device with a PortName, looks up its address under BTHPORT
    ''' Devices. If found, the stored Name is appended to a port entry; otherwise that port is
    ''' removed from the list.
    ''' </summary>
    Private Sub getBluetoothPorts(ByRef allPorts As List(Of String))
        Dim bluetoothPorts As New List(Of List(Of String))
        'Bluetooth_UniqueId in format 000280F25C63 (deviceAddress string in other)
        Dim checkBlueToothPortsPath As String = "SYSTEM\CurrentControlSet\Enum\BTHENUM"
        Dim deviceInfoPath As String = "SYSTEM\CurrentControlSet\services\BTHPORT\Parameters\Devices"
        Dim bluetoothPortsKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey(checkBlueToothPortsPath)
        Dim deepKey As Microsoft.Win32.RegistryKey
        Dim deviceAddress As String
        Dim supposedDeviceName As String
        Dim portName As String
        Dim x As Int16 = 0
        If IsNothing(bluetoothPortsKey) = False Then
            Try
                For Each subKeyName As String In bluetoothPortsKey.GetSubKeyNames
                    For Each subSubKeyName As String In getSubKeyNamesAndClose(checkBlueToothPortsPath & "\" & subKeyName)
                        Dim mainRegKey As Microsoft.Win32.RegistryKey
                        mainRegKey = Registry.LocalMachine.OpenSubKey(checkBlueToothPortsPath & "\" & subKeyName & "\" & subSubKeyName)
                        deepKey = Registry.LocalMachine.OpenSubKey(checkBlueToothPortsPath & "\" & subKeyName & "\" & subSubKeyName & "\Device Parameters")
                        If Not IsNothing(deepKey) Then
                            portName = deepKey.GetValue("PortName")
                            Dim deepKeyValue As String = deepKey.GetValue("Bluetooth_UniqueID")
                            deviceAddress = Mid(deepKeyValue, 40, 12)
                            Dim supposedDevice As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey(deviceInfoPath)
                            supposedDeviceName = deviceAddress
                            If supposedDevice.GetSubKeyNames.ToList.Find(Function(j) UCase(j) = supposedDeviceName) <> "" Then
                                supposedDevice.Close()
                                Dim supposedKeyDevice As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey(deviceInfoPath & "\" & supposedDeviceName)
                                Dim returnInfo() As Byte
                                ' ReturnName is sized one below the byte count of Name, so the
                                ' final byte is dropped. A 6-byte value yields 5 characters.
                                Dim ReturnName(0 To UBound(supposedKeyDevice.GetValue("Name"), 1) - 1) As Char
                                Dim ReturnNameString As String
                                If supposedKeyDevice.GetValueNames.Count > 0 Then
                                    returnInfo = supposedKeyDevice.GetValue("Name")
                                    For r As Integer = 0 To UBound(returnInfo, 1) - 1
                                        ' Each byte becomes one character via Chr, so the name is
                                        ' decoded one byte per character.
                                        ReturnName(r) = Chr(returnInfo(r))
                                    Next
                                    ReturnNameString = New String(ReturnName)
                                    ' bluetoothPorts keeps every port/name pair found so far,
                                    ' across all devices.
                                    bluetoothPorts.Add((New String() {portName, ReturnNameString}).ToList)
                                    Dim portNamed As Boolean = False
                                    ' The first entry whose whole text equals any collected port
                                    ' or name gets " - " and the current device's name appended.
                                    ' The search stops after that one change.
                                    For x = 0 To allPorts.Count - 1
                                        supposedDeviceName = allPorts.Item(x)
                                        For b As Integer = 0 To bluetoothPorts.Count - 1
                                            If bluetoothPorts.Item(b).Find(Function(y) y = supposedDeviceName) <> "" Then
                                                allPorts.Item(x) = allPorts.Item(x) & " - " & ReturnNameString
                                                portNamed = True
                                                Exit For
                                            End If
                                        Next
                                        If portNamed Then Exit For
                                    Next
                                End If
                                supposedKeyDevice.Close()
                            Else
                                supposedDevice.Close()
                                ' FindIndex gives -1 for no match, and VB converts the string "-1"
                                ' for the comparison. Ports whose address has no Devices key are
                                ' removed.
                                If allPorts.FindIndex(Function(port) port = portName) <> "-1" Then
                                    allPorts.RemoveAt(allPorts.FindIndex(Function(port) port = portName))
                                End If
                            End If
                            deepKey.Close()
                        End If
                        If Not IsNothing(mainRegKey) Then mainRegKey.Close()
                    Next
                Next
            Catch ex As Exception

            Finally
                ' deepKey may already have been closed in the loop; this Finally also covers an
                ' exception thrown before that close.
                If Not IsNothing(deepKey) Then deepKey.Close()
                bluetoothPortsKey.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the subkey names of an HKLM path and disposes the key. A missing path leaves key as
    ''' Nothing, so GetSubKeyNames throws to the caller.
    ''' </summary>
    Private Function getSubKeyNamesAndClose(ByVal path As String) As String()
        Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(path)
            Return key.GetSubKeyNames()
        End Using
    End Function

End Class
