''' <summary>
''' Builds a fixed catalogue of device drivers. Each driver names a script file and carries a list
''' of components, and each component maps a display name to a node number, a value number and a
''' variable type. Four builder functions each return a fresh ArrayList of component objects; two of
''' them repeat a per-zone block for a given zone count. CreateCentroDrivers calls each builder once
''' and wraps the result in a driver with a device type, a raw-mode setting and a script file name.
''' It then appends the drivers to the shared CentroDrivers list, which stays empty until
''' CreateCentroDrivers runs, so that call must come before anything reads the list.
''' </summary>
Module modCentroDrivers

    ''' <summary>
    ''' Shared module-level list of clsCentroDriver objects. Only CreateCentroDrivers fills it, and
    ''' it appends without clearing, so a second call leaves each of the four drivers in the list
    ''' twice, at indexes 0 to 3 and again at 4 to 7.
    ''' </summary>
    Public CentroDrivers As New ArrayList

    ''' <summary>
    ''' Returns the 17 components of the single-thermostat driver built first in
    ''' CreateCentroDrivers: 15 on node 1 and 2 on node 0. Each call creates new objects, so editing
    ''' the returned components does not change another driver's list.
    ''' </summary>
    Function ReturnHeatmiserWifiComponents() As ArrayList

        Dim Components As New ArrayList
        Dim Comp As clsCentroDriverComponent

        Comp = New clsCentroDriverComponent
        ' Every component in every builder here starts with AssignedVariable set to an empty
        ' string, and nothing in this module assigns it afterwards.
        Comp.AssignedVariable = ""
        Comp.Name = "Power On"
        ' ValueIDs on node 1 are neither contiguous nor in list order: this flag is 1, the next is
        ' 4 and Key Lock is 5. A component's position in the list therefore does not give its
        ' ValueID.
        Comp.NodeID = 1
        Comp.ValueID = 1
        Comp.Type = VariableType.Flag
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Currently Heating"
        Comp.NodeID = 1
        Comp.ValueID = 4
        Comp.Type = VariableType.Flag
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Internal Temperature Label"
        Comp.NodeID = 1
        Comp.ValueID = 7
        Comp.Type = VariableType.Label
        Components.Add(Comp)

        ' Label and Number entries come in pairs with the same NodeID and ValueID, here node 1
        ' value 7, and differ only in Type and Name. NodeID and ValueID alone therefore do not
        ' single out one component.
        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Internal Temperature Number"
        Comp.NodeID = 1
        Comp.ValueID = 7
        Comp.Type = VariableType.Number
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Setpoint Temperature Label"
        Comp.NodeID = 1
        Comp.ValueID = 6
        Comp.Type = VariableType.Label
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Setpoint Temperature Number"
        Comp.NodeID = 1
        Comp.ValueID = 6
        Comp.Type = VariableType.Number
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Remote Temperature Label"
        Comp.NodeID = 1
        Comp.ValueID = 8
        Comp.Type = VariableType.Label
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Remote Temperature Number"
        Comp.NodeID = 1
        Comp.ValueID = 8
        Comp.Type = VariableType.Number
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Floor Temperature Label"
        Comp.NodeID = 1
        Comp.ValueID = 9
        Comp.Type = VariableType.Label
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Floor Temperature Number"
        Comp.NodeID = 1
        Comp.ValueID = 9
        Comp.Type = VariableType.Number
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Frost Protection Temperature Label"
        Comp.NodeID = 1
        Comp.ValueID = 10
        Comp.Type = VariableType.Label
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Frost Protection Temperature Number"
        Comp.NodeID = 1
        Comp.ValueID = 10
        Comp.Type = VariableType.Number
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Key Lock"
        Comp.NodeID = 1
        Comp.ValueID = 5
        Comp.Type = VariableType.Flag
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Temperature Hold Minutes Label"
        Comp.NodeID = 1
        Comp.ValueID = 11
        Comp.Type = VariableType.Label
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Temperature Hold Minutes Number"
        Comp.NodeID = 1
        Comp.ValueID = 11
        Comp.Type = VariableType.Number
        Components.Add(Comp)

        ' The last two entries use node 0 instead of 1, with value 2 here a Flag and value 1 below
        ' a Label.
        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Manually Connect/Disconnect"
        Comp.NodeID = 0
        Comp.ValueID = 2
        Comp.Type = VariableType.Flag
        Components.Add(Comp)

        ' Value 1 is also used by Power On, but on node 1, so only NodeID and ValueID together
        ' tell these two entries apart.
        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Login PIN"
        Comp.NodeID = 0
        Comp.ValueID = 1
        Comp.Type = VariableType.Label
        Components.Add(Comp)

        Return Components

    End Function

    ''' <summary>
    ''' Takes no argument and returns 74 components from three loops and four single entries: 10
    ''' area flags on node 1, 3 status entries on node 5, 11 code flags on node 2 and 50 zone flags
    ''' on node 4.
    ''' </summary>
    Function ReturnTexecomComponents() As ArrayList

        Dim Components As New ArrayList
        Dim Comp As clsCentroDriverComponent

        ' The loop counter i becomes both the name suffix and the ValueID, so Alarm Set Area 3 is
        ' node 1, value 3, and the ten areas fill values 1 to 10 at list indexes 0 to 9.
        For i = 1 To 10
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Alarm Set Area " & i.ToString
            Comp.NodeID = 1
            Comp.ValueID = i
            Comp.Type = VariableType.Flag
            Components.Add(Comp)
        Next

        ' Node 5 holds this single Flag at value 1, followed by two Label entries at values 2 and
        ' 3. These are the only labels in this list.
        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Request LCD Status"
        Comp.NodeID = 5
        Comp.ValueID = 1
        Comp.Type = VariableType.Flag
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Current LCD Status Line 1"
        Comp.NodeID = 5
        Comp.ValueID = 2
        Comp.Type = VariableType.Label
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Current LCD Status Line 2"
        Comp.NodeID = 5
        Comp.ValueID = 3
        Comp.Type = VariableType.Label
        Components.Add(Comp)

        ' With the master entry at value 0 and the loop below at 1 to 10, node 2 covers values 0
        ' to 10 with no gap. The master sits at list index 13, after 10 areas and 3 status
        ' entries.
        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Master User Enters Code"
        Comp.NodeID = 2
        Comp.ValueID = 0
        Comp.Type = VariableType.Flag
        Components.Add(Comp)

        ' User i maps to node 2, value i. For example, User 7 Enters Code is node 2, value 7, at
        ' list index 14 + 6 = 20.
        For i = 1 To 10
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "User " & i.ToString & " Enters Code"
            Comp.NodeID = 2
            Comp.ValueID = i
            Comp.Type = VariableType.Flag
            Components.Add(Comp)
        Next

        ' Zone i maps to node 4, value i, after the 24 earlier entries. Zone 1 Activated therefore
        ' sits at index 24, and Zone 50 at index 73 is the last entry.
        For i = 1 To 50
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Zone " & i.ToString & " Activated"
            Comp.NodeID = 4
            Comp.ValueID = i
            Comp.Type = VariableType.Flag
            Components.Add(Comp)
        Next

        Return Components

    End Function

    ''' <summary>
    ''' Returns two flags on node 0 followed by four entries per zone, so nodecount 5 gives 2 + 4 ×
    ''' 5 = 22 components. A nodecount below 1 skips the loop and leaves only the two node 0 flags.
    ''' </summary>
    Function ReturnNestComponents(ByVal nodecount As Integer) As ArrayList

        Dim i As Integer
        Dim Components As New ArrayList
        Dim Comp As clsCentroDriverComponent

        ' Node 0 holds entries not tied to one zone, since the loop below numbers zone nodes from
        ' 1. Values 50 and 51 appear only on node 0 in this list.
        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Home status - All Zones"
        Comp.NodeID = 0
        Comp.ValueID = 50
        Comp.Type = VariableType.Flag
        Components.Add(Comp)

        Comp = New clsCentroDriverComponent
        Comp.AssignedVariable = ""
        Comp.Name = "Away status - All Zones"
        Comp.NodeID = 0
        Comp.ValueID = 51
        Comp.Type = VariableType.Flag
        Components.Add(Comp)

        ' The zone number becomes the NodeID, and every zone reuses the same ValueIDs: 29 and then
        ' 18, each as a Label followed by a Number. Zone 3's four entries land at indexes 2 + 4 ×
        ' 2 = 10 to 13.
        For i = 1 To nodecount
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Current Temperature Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 29
            Comp.Type = VariableType.Label
            Components.Add(Comp)
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Current Temperature Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 29
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Setpoint Temperature Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 18
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Setpoint Temperature Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 18
            Comp.Type = VariableType.Number
            Components.Add(Comp)
        Next

        Return Components

    End Function

    ''' <summary>
    ''' Returns 37 components per zone, each with NodeID equal to the zone number, followed by one
    ''' extra Hold Temperature Label per zone. Nodecount 10 gives 37 × 10 + 10 = 380 entries, and a
    ''' nodecount below 1 gives an empty list.
    ''' </summary>
    Function ReturnHeatmiserNeoComponents(ByVal nodecount As Integer) As ArrayList

        Dim i As Integer
        Dim Components As New ArrayList
        Dim Comp As clsCentroDriverComponent

        For i = 1 To nodecount

            ' Within one zone the entries run in non-decreasing ValueID order with gaps, from 0
            ' here to 55 at the end of the block. Paired Label and Number entries share a ValueID,
            ' and zone i's block starts at index 37 × (i − 1).
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Device Name Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 0
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Power On - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 1
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Offline Status - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 2
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Current Program Mode Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 3
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            ' Inside the zone block, value 9 has only this Number entry. Its Label partner is
            ' added by the second loop after all zones, so the two are not adjacent in the list.
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Hold Temperature Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 9
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Holiday Days Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 11
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Next On Time Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 14
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Max Temperature Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 18
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Max Temperature Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 18
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            ' Although this name has no Label or Number suffix, its Type is Label, so value 20 has
            ' a single text entry and no Number partner.
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Pre-Heat Time - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 20
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Lock Pin Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 21
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Lock Pin Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 21
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Hold Time Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 25
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Current Holiday Status - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 26
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Preheating Status - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 28
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            ' ValueID 29 carries Current Temperature in both multi-zone builders. Value 18,
            ' however, is named Setpoint in the other builder and Max Temperature here, so the
            ' same ValueID does not carry the same name across drivers.
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Current Temperature Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 29
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Current Temperature Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 29
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Away Status - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 30
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Min Temperature Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 31
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Min Temperature Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 31
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Set Temperature Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 32
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Set Temperature Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 32
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Locked Status - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 34
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Low Battery - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 35
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Timer Status - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 38
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Current Floor Temperature Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 40
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Current Floor Temperature Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 40
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Temperature Hold - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 41
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Heating - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 43
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            ' Boost On and Boost Off, at values 50 and 55, each form a Label and Number pair on
            ' the zone's node. Frost Mode and Summer Mode at 51 and 54 sit between them as single
            ' flags.
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Boost On Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 50
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Boost On Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 50
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Frost Mode - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 51
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "PreHeat Temp Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 53
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "PreHeat Temp Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 53
            Comp.Type = VariableType.Number
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Summer Mode - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 54
            Comp.Type = VariableType.Flag
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Boost Off Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 55
            Comp.Type = VariableType.Label
            Components.Add(Comp)

            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Boost Off Number - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 55
            Comp.Type = VariableType.Number
            Components.Add(Comp)

        Next

        ' The hold temperature labels come after all zones, so devices saved with the earlier list
        ' get them appended in the same order.
        For i = 1 To nodecount
            ' Zone i's hold label lands at index 37 × nodecount + i − 1. With nodecount 10, zone 1
            ' sits at 370 and zone 10 at 379, so the position depends on nodecount while the
            ' NodeID i and ValueID 9 do not.
            Comp = New clsCentroDriverComponent
            Comp.AssignedVariable = ""
            Comp.Name = "Hold Temperature Label - Zone " & i.ToString
            Comp.NodeID = i
            Comp.ValueID = 9
            Comp.Type = VariableType.Label
            Components.Add(Comp)
        Next

        Return Components

    End Function

    ''' <summary>
    ''' Builds the four drivers in a fixed order. Starting from an empty list, CentroDrivers ends
    ''' with the single thermostat at index 0, the alarm at 1, the 10-zone driver at 2 and the
    ''' 5-zone driver at 3. Each driver gets its own component list, sized by the zone count passed
    ''' here.
    ''' </summary>
    Public Sub CreateCentroDrivers()

        Dim Driver As clsCentroDriver

        Driver = New clsCentroDriver
        Driver.DeviceType = CentroDeviceType.HeatmiserMainWifi
        ' Only this first driver sets RawMode to True; the other three set it to False explicitly.
        Driver.RawMode = True
        Driver.Name = "Heatmiser Wifi"
        ' LuaFile holds a bare file name with no folder, one per driver.
        Driver.LuaFile = "heatmiser.lua"
        Driver.Components = ReturnHeatmiserWifiComponents()
        CentroDrivers.Add(Driver)

        Driver = New clsCentroDriver
        Driver.DeviceType = CentroDeviceType.TexecomAlarm
        Driver.RawMode = False
        Driver.Name = "Texecom Alarm"
        Driver.LuaFile = "texecom.lua"
        Driver.Components = ReturnTexecomComponents()
        CentroDrivers.Add(Driver)

        Driver = New clsCentroDriver
        Driver.DeviceType = CentroDeviceType.HeatmiserNeo
        Driver.RawMode = False
        Driver.Name = "Heatmiser Neo"
        Driver.LuaFile = "heatmiserneo.lua"
        ' The zone count of 10 is fixed here, so this driver always carries 380 components, ending
        ' with the ten hold labels at indexes 370 to 379.
        Driver.Components = ReturnHeatmiserNeoComponents(10)
        CentroDrivers.Add(Driver)

        Driver = New clsCentroDriver
        Driver.DeviceType = CentroDeviceType.Nest
        Driver.RawMode = False
        Driver.Name = "Nest"
        Driver.LuaFile = "nest.lua"
        ' A zone count of 5 gives this driver 22 components: the two node 0 flags and four entries
        ' for each of nodes 1 to 5.
        Driver.Components = ReturnNestComponents(5)
        CentroDrivers.Add(Driver)

    End Sub

End Module
