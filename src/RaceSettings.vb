' Lets the user set up a race on a six-lane form: race type and limit, qualifying time, and for
' each lane a driver, car, throttle, starting fuel and pace car flag, plus one track. On load it
' reads stored values from MySettings and Cars, opens the Jet database named by MySettings.DBFile,
' fills the driver, car, throttle and track combo boxes from their tables, and reselects the
' stored IDs. Every list entry is a myListItem, so a selection maps back to an ID through
' GetListID and SetListID. Selection handlers keep each driver and car in at most one lane and
' call CheckStatus, which decides whether OK is enabled. OK writes everything back and saves, and
' closing the form disposes the database objects.
Imports System.Data.OleDb

Public Class RaceSettings
    ''' <summary>
    ''' Within this class, OK_Click sets it True after saving and Cancel_Click sets it False;
    ''' closing the form any other way leaves whatever value it already held.
    ''' </summary>
    Public ChangesMade As Boolean
    ''' <summary>
    ''' True for the whole of RaceSettings_Load. The car list handlers test it so that restoring
    ''' stored cars does not uncheck the lane's pace car box.
    ''' </summary>
    Private Loading As Boolean

    ''' <summary>
    ''' List entry that pairs an ID with the text shown. The combo boxes display it through
    ''' ToString, and GetListID and SetListID read its ID by late binding, so every item in these
    ''' lists has to be a myListItem.
    ''' </summary>
    Private Class myListItem
        Public ID As Integer
        Public Name As String
        Sub New(ByVal i As Integer, ByVal n As String)
            ID = i
            Name = n
        End Sub
        Public Overrides Function ToString() As String

            Return Name

        End Function
    End Class

    ''' <summary>
    ''' Shared by Load, OK_Click and FormClosed. Its State after Load decides whether the ID lists
    ''' were filled, whether OK writes the ID settings and whether the data objects get disposed.
    ''' </summary>
    Private conn As OleDbConnection
    ''' <summary>
    ''' Each adapter and table pair is created in Load only when the connection opened. Its table
    ''' feeds the list-filling loop, and the pair is kept so that FormClosed can dispose it.
    ''' </summary>
    Private carAdapter As OleDbDataAdapter
    Private carTable As DataTable
    Private driverAdapter As OleDbDataAdapter
    Private driverTable As DataTable
    Private trackAdapter As OleDbDataAdapter
    Private trackTable As DataTable
    Private throttleAdapter As OleDbDataAdapter
    Private throttleTable As DataTable

    ''' <summary>
    ''' The state check matters because the adapters and tables are created only when the connection
    ''' opened; without a database these fields are still Nothing and are left untouched.
    ''' </summary>
    Private Sub RaceSettings_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If (conn.State = ConnectionState.Open) Then

            ' The connection is closed first, then the tables and adapters filled from it are
            ' disposed, and the connection itself is disposed last.
            conn.Close()
            carTable.Dispose()
            carAdapter.Dispose()
            driverTable.Dispose()
            driverAdapter.Dispose()
            trackTable.Dispose()
            trackAdapter.Dispose()
            throttleTable.Dispose()
            throttleAdapter.Dispose()
            conn.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Fills every control from stored state in a fixed order: limits, race types, the database
    ''' lists and their stored selections, per-lane fuel and pace flags, and finally CheckStatus to
    ''' set OK. Restoring selections raises the SelectedIndexChanged handlers, which run their
    ''' duplicate checks and CheckStatus while Loading is still True.
    ''' </summary>
    Private Sub RaceSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before any selection is restored so the car handlers leave the pace boxes alone.
        Loading = True

        ' Stored values of zero or below count as unset and fall back to 5 for qualifying and 10
        ' for the race limit; a stored 8 is shown as 8.
        If (MySettings.QualifyTime > 0) Then
            QualifyTime.Value = MySettings.QualifyTime
        Else
            QualifyTime.Value = 5
        End If
        If (MySettings.RaceLimit > 0) Then
            RaceLimit.Value = MySettings.RaceLimit
        Else
            RaceLimit.Value = 10
        End If

        ' Race type entries carry RaceControl.RaceTypes values as their IDs, so
        ' GetListID(RaceTypeList) yields the enum value that OK_Click stores. A stored type that
        ' matches neither entry leaves the list unselected, which keeps OK disabled until the user
        ' picks one.
        RaceTypeList.Items.Clear()
        Dim item As New myListItem(RaceControl.RaceTypes.TypeGRP, "Lap Limited")
        RaceTypeList.Items.Add(item)
        item = New myListItem(RaceControl.RaceTypes.TypeEND, "Time Limited")
        RaceTypeList.Items.Add(item)
        SetListID(RaceTypeList, MySettings.RaceType)

        Dim i As Integer

        Try
            ' An exception from building or opening the connection is caught and shown as a
            ' message instead of ending Load.
            conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
            conn.Open()
        Catch ex As Exception
            MsgBox("Please use the preferences screen to locate a database.  You can then use defined cars, tracks, drivers and throttles.")
        End Try

        ' If the database did not open, every list stays empty and every lane reads -1. OK is then
        ' enabled once a race type is chosen, and it keeps the stored driver, car, throttle and
        ' track IDs.
        If (conn.State = ConnectionState.Open) Then
            ' One shared blank entry with ID -1 goes at index 0 of every driver, car and throttle
            ' list so a lane can be emptied; the track list gets no blank entry. The driver and
            ' car handlers turn a pick of this entry into SelectedIndex -1, and for throttles
            ' GetListID still reads -1 from it.
            Dim li As New myListItem(-1, "")

            ' Rows come back ordered by NAME, so the lists follow that order. Each row's ID and
            ' NAME become one myListItem, and that same item object is added to all six lane
            ' lists.
            driverAdapter = New OleDbDataAdapter("SELECT * FROM DRIVER ORDER BY NAME", conn)
            driverTable = New DataTable
            driverAdapter.Fill(driverTable)
            Driver1List.Items.Clear()
            Driver2List.Items.Clear()
            Driver3List.Items.Clear()
            Driver4List.Items.Clear()
            Driver5List.Items.Clear()
            Driver6List.Items.Clear()
            Driver1List.Items.Add(li)
            Driver2List.Items.Add(li)
            Driver3List.Items.Add(li)
            Driver4List.Items.Add(li)
            Driver5List.Items.Add(li)
            Driver6List.Items.Add(li)
            For i = 0 To (driverTable.Rows.Count - 1)
                item = New myListItem(driverTable.Rows(i).Item("ID"), driverTable.Rows(i).Item("NAME"))
                Driver1List.Items.Add(item)
                Driver2List.Items.Add(item)
                Driver3List.Items.Add(item)
                Driver4List.Items.Add(item)
                Driver5List.Items.Add(item)
                Driver6List.Items.Add(item)
            Next

            ' Cars are listed and labelled by DESCRIPTION rather than NAME, in the same way as
            ' drivers.
            carAdapter = New OleDbDataAdapter("SELECT * FROM CAR ORDER BY DESCRIPTION", conn)
            carTable = New DataTable
            carAdapter.Fill(carTable)
            Car1List.Items.Clear()
            Car2List.Items.Clear()
            Car3List.Items.Clear()
            Car4List.Items.Clear()
            Car5List.Items.Clear()
            Car6List.Items.Clear()
            Car1List.Items.Add(li)
            Car2List.Items.Add(li)
            Car3List.Items.Add(li)
            Car4List.Items.Add(li)
            Car5List.Items.Add(li)
            Car6List.Items.Add(li)
            For i = 0 To (carTable.Rows.Count - 1)
                item = New myListItem(carTable.Rows(i).Item("ID"), carTable.Rows(i).Item("DESCRIPTION"))
                Car1List.Items.Add(item)
                Car2List.Items.Add(item)
                Car3List.Items.Add(item)
                Car4List.Items.Add(item)
                Car5List.Items.Add(item)
                Car6List.Items.Add(item)
            Next

            ' Throttle lists have no SelectedIndexChanged handler here, so the same throttle may
            ' sit in several lanes, and throttles play no part in CheckStatus.
            throttleAdapter = New OleDbDataAdapter("SELECT * FROM THROTTLE ORDER BY NAME", conn)
            throttleTable = New DataTable
            throttleAdapter.Fill(throttleTable)
            Throttle1List.Items.Clear()
            Throttle2List.Items.Clear()
            Throttle3List.Items.Clear()
            Throttle4List.Items.Clear()
            Throttle5List.Items.Clear()
            Throttle6List.Items.Clear()
            Throttle1List.Items.Add(li)
            Throttle2List.Items.Add(li)
            Throttle3List.Items.Add(li)
            Throttle4List.Items.Add(li)
            Throttle5List.Items.Add(li)
            Throttle6List.Items.Add(li)
            For i = 0 To (throttleTable.Rows.Count - 1)
                item = New myListItem(throttleTable.Rows(i).Item("ID"), throttleTable.Rows(i).Item("NAME"))
                Throttle1List.Items.Add(item)
                Throttle2List.Items.Add(item)
                Throttle3List.Items.Add(item)
                Throttle4List.Items.Add(item)
                Throttle5List.Items.Add(item)
                Throttle6List.Items.Add(item)
            Next

            ' The track list holds only database rows. With no stored track, or a stored ID no row
            ' has, it stays unselected, and CheckStatus does not require a track.
            trackAdapter = New OleDbDataAdapter("SELECT * FROM TRACK ORDER BY NAME", conn)
            trackTable = New DataTable
            trackAdapter.Fill(trackTable)
            TrackList.Items.Clear()
            For i = 0 To (trackTable.Rows.Count - 1)
                item = New myListItem(trackTable.Rows(i).Item("ID"), trackTable.Rows(i).Item("NAME"))
                TrackList.Items.Add(item)
            Next

            ' Selections are restored drivers first, then cars, throttles and track. Each
            ' SetListID raises that list's handler, so duplicates in the stored settings resolve
            ' toward the later lane: with Driver1 and Driver2 both stored as 7, restoring Driver2
            ' empties Driver1. A stored ID missing from the table leaves that lane empty.
            SetListID(Driver1List, MySettings.Driver1)
            SetListID(Driver2List, MySettings.Driver2)
            SetListID(Driver3List, MySettings.Driver3)
            SetListID(Driver4List, MySettings.Driver4)
            SetListID(Driver5List, MySettings.Driver5)
            SetListID(Driver6List, MySettings.Driver6)
            ' The car handlers run here too, but Loading being True stops them from unchecking the
            ' pace boxes.
            SetListID(Car1List, MySettings.Car1)
            SetListID(Car2List, MySettings.Car2)
            SetListID(Car3List, MySettings.Car3)
            SetListID(Car4List, MySettings.Car4)
            SetListID(Car5List, MySettings.Car5)
            SetListID(Car6List, MySettings.Car6)
            SetListID(Throttle1List, MySettings.Throttle1)
            SetListID(Throttle2List, MySettings.Throttle2)
            SetListID(Throttle3List, MySettings.Throttle3)
            SetListID(Throttle4List, MySettings.Throttle4)
            SetListID(Throttle5List, MySettings.Throttle5)
            SetListID(Throttle6List, MySettings.Throttle6)
            SetListID(TrackList, MySettings.Track)
        End If
        ' Fuel and pace flags come from Cars(1) to Cars(6), one per lane, whether or not the
        ' database opened. Assigning a Pace box raises its CheckedChanged handler when the value
        ' changes, which can call PaceCarSettings.GetSettings or MainPB.DisablePaceCar during
        ' load.
        StartFuel1.Value = Cars(1).StartFuel
        StartFuel2.Value = Cars(2).StartFuel
        StartFuel3.Value = Cars(3).StartFuel
        StartFuel4.Value = Cars(4).StartFuel
        StartFuel5.Value = Cars(5).StartFuel
        StartFuel6.Value = Cars(6).StartFuel
        Pace1.Checked = Cars(1).PaceCar
        Pace2.Checked = Cars(2).PaceCar
        Pace3.Checked = Cars(3).PaceCar
        Pace4.Checked = Cars(4).PaceCar
        Pace5.Checked = Cars(5).PaceCar
        Pace6.Checked = Cars(6).PaceCar

        ' Evaluates OK once more now that every control is filled. TopMost then keeps the form
        ' above other windows.
        CheckStatus()
        Me.TopMost = True
        Loading = False
    End Sub

    ''' <summary>
    ''' Keeps a driver in at most one lane: when lane 1 gets a real driver, any other lane holding
    ''' the same ID is emptied. The other five driver handlers follow this pattern for their own
    ''' lane.
    ''' </summary>
    Private Sub Driver1List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Driver1List.SelectedIndexChanged
        ' The blank entry has ID -1, so picking it goes to Else, which resets the list to
        ' SelectedIndex -1. This matters because CheckStatus tests SelectedIndex, and the blank
        ' entry at index 0 would otherwise count as a chosen driver.
        If GetListID(Driver1List) >= 0 Then
            If GetListID(Driver2List) = GetListID(Driver1List) Then   'Only one driver can be in the 1 spot
                ' Worked case: Driver2 holds 7 and the user picks 7 for lane 1. Driver2List is set
                ' to -1, its own handler then runs, reads -1, and takes its Else branch without
                ' touching lane 1.
                SetListID(Driver2List, -1)
            End If
            If GetListID(Driver3List) = GetListID(Driver1List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver3List, -1)
            End If
            If GetListID(Driver4List) = GetListID(Driver1List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver4List, -1)
            End If
            If GetListID(Driver5List) = GetListID(Driver1List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver5List, -1)
            End If
            If GetListID(Driver6List) = GetListID(Driver1List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver6List, -1)
            End If
        Else
            SetListID(Driver1List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 2 version: a driver picked here is removed from lanes 1 and 3 to 6, and the blank entry
    ''' becomes no selection.
    ''' </summary>
    Private Sub Driver2List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Driver2List.SelectedIndexChanged
        If GetListID(Driver2List) >= 0 Then

            If GetListID(Driver1List) = GetListID(Driver2List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver1List, -1)
            End If
            If GetListID(Driver3List) = GetListID(Driver2List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver3List, -1)
            End If
            If GetListID(Driver4List) = GetListID(Driver2List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver4List, -1)
            End If
            If GetListID(Driver5List) = GetListID(Driver2List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver5List, -1)
            End If
            If GetListID(Driver6List) = GetListID(Driver2List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver6List, -1)
            End If
        Else
            SetListID(Driver2List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 3 version of the same rule, checking lanes 1, 2, 4, 5 and 6.
    ''' </summary>
    Private Sub Driver3List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Driver3List.SelectedIndexChanged
        If GetListID(Driver3List) >= 0 Then
            If GetListID(Driver1List) = GetListID(Driver3List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver1List, -1)
            End If
            If GetListID(Driver2List) = GetListID(Driver3List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver2List, -1)
            End If
            If GetListID(Driver4List) = GetListID(Driver3List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver4List, -1)
            End If
            If GetListID(Driver5List) = GetListID(Driver3List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver5List, -1)
            End If
            If GetListID(Driver6List) = GetListID(Driver3List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver6List, -1)
            End If
        Else
            SetListID(Driver3List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 4 version of the same rule, checking lanes 1 to 3, 5 and 6.
    ''' </summary>
    Private Sub Driver4List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Driver4List.SelectedIndexChanged
        If GetListID(Driver4List) >= 0 Then

            If GetListID(Driver1List) = GetListID(Driver4List) Then   'Only one driver can be in the 1 spot
                SetListID(Driver1List, -1)
            End If
            If GetListID(Driver2List) = GetListID(Driver4List) Then   'Only one driver can be in the 2 spot
                SetListID(Driver2List, -1)
            End If
            If GetListID(Driver3List) = GetListID(Driver4List) Then   'Only one driver can be in the 4 spot
                SetListID(Driver3List, -1)
            End If
            If GetListID(Driver5List) = GetListID(Driver4List) Then   'Only one driver can be in the 4 spot
                SetListID(Driver5List, -1)
            End If
            If GetListID(Driver6List) = GetListID(Driver4List) Then   'Only one driver can be in the 4 spot
                SetListID(Driver6List, -1)
            End If
        Else
            SetListID(Driver4List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 5 version of the same rule, checking the other five lanes.
    ''' </summary>
    Private Sub Driver5List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Driver5List.SelectedIndexChanged
        If GetListID(Driver5List) >= 0 Then
            If GetListID(Driver1List) = GetListID(Driver5List) Then   'Only one driver can be in the 5 spot
                SetListID(Driver1List, -1)
            End If
            If GetListID(Driver2List) = GetListID(Driver5List) Then   'Only one driver can be in the 5 spot
                SetListID(Driver2List, -1)
            End If
            If GetListID(Driver3List) = GetListID(Driver5List) Then   'Only one driver can be in the 5 spot
                SetListID(Driver3List, -1)
            End If
            If GetListID(Driver4List) = GetListID(Driver5List) Then   'Only one driver can be in the 5 spot
                SetListID(Driver4List, -1)
            End If
            If GetListID(Driver6List) = GetListID(Driver5List) Then   'Only one driver can be in the 5 spot
                SetListID(Driver6List, -1)
            End If
        Else
            SetListID(Driver5List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 6 version of the same rule, checking lanes 1 to 5.
    ''' </summary>
    Private Sub Driver6List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Driver6List.SelectedIndexChanged
        If GetListID(Driver6List) >= 0 Then
            If GetListID(Driver1List) = GetListID(Driver6List) Then   'Only one driver can be in the 6 spot
                SetListID(Driver1List, -1)
            End If
            If GetListID(Driver2List) = GetListID(Driver6List) Then   'Only one driver can be in the 6 spot
                SetListID(Driver2List, -1)
            End If
            If GetListID(Driver3List) = GetListID(Driver6List) Then   'Only one driver can be in the 6 spot
                SetListID(Driver3List, -1)
            End If
            If GetListID(Driver4List) = GetListID(Driver6List) Then   'Only one driver can be in the 6 spot
                SetListID(Driver4List, -1)
            End If
            If GetListID(Driver5List) = GetListID(Driver6List) Then   'Only one driver can be in the 6 spot
                SetListID(Driver5List, -1)
            End If
        Else
            SetListID(Driver6List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Car lanes follow the driver rule, with one extra step first. A car change made after
    ''' loading, while the form is visible, unchecks Pace1, since Pace1_CheckedChanged passes this
    ''' lane's car ID to PaceCarSettings.GetSettings. If the box was checked, unchecking it raises
    ''' that handler, which then calls MainPB.DisablePaceCar for Cars(1).
    ''' </summary>
    Private Sub Car1List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Car1List.SelectedIndexChanged
        If Me.Visible And Not Loading Then
            Pace1.Checked = False
        End If
        ' As with drivers, the blank entry is turned into SelectedIndex -1 so CheckStatus sees an
        ' empty car lane.
        If GetListID(Car1List) >= 0 Then

            If GetListID(Car2List) = GetListID(Car1List) Then   'Only one car can be in the 1 spot
                SetListID(Car2List, -1)
            End If
            If GetListID(Car3List) = GetListID(Car1List) Then   'Only one car can be in the 1 spot
                SetListID(Car3List, -1)
            End If
            If GetListID(Car4List) = GetListID(Car1List) Then   'Only one car can be in the 1 spot
                SetListID(Car4List, -1)
            End If
            If GetListID(Car5List) = GetListID(Car1List) Then   'Only one car can be in the 1 spot
                SetListID(Car5List, -1)
            End If
            If GetListID(Car6List) = GetListID(Car1List) Then   'Only one car can be in the 1 spot
                SetListID(Car6List, -1)
            End If
        Else
            SetListID(Car1List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 2 version: unchecks Pace2 on a user change, then removes this car from the other lanes.
    ''' </summary>
    Private Sub Car2List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Car2List.SelectedIndexChanged
        If Me.Visible And Not Loading Then
            Pace2.Checked = False
        End If
        If GetListID(Car2List) >= 0 Then

            If GetListID(Car1List) = GetListID(Car2List) Then   'Only one car can be in the 1 spot
                SetListID(Car1List, -1)
            End If
            If GetListID(Car3List) = GetListID(Car2List) Then   'Only one car can be in the 1 spot
                SetListID(Car3List, -1)
            End If
            If GetListID(Car4List) = GetListID(Car2List) Then   'Only one car can be in the 1 spot
                SetListID(Car4List, -1)
            End If
            If GetListID(Car5List) = GetListID(Car2List) Then   'Only one car can be in the 1 spot
                SetListID(Car5List, -1)
            End If
            If GetListID(Car6List) = GetListID(Car2List) Then   'Only one car can be in the 1 spot
                SetListID(Car6List, -1)
            End If
        Else
            SetListID(Car2List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 3 version, tied to Pace3 and Cars(3) through the pace handler.
    ''' </summary>
    Private Sub Car3List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Car3List.SelectedIndexChanged
        If Me.Visible And Not Loading Then
            Pace3.Checked = False
        End If
        If GetListID(Car3List) >= 0 Then

            If GetListID(Car1List) = GetListID(Car3List) Then   'Only one car can be in the 1 spot
                SetListID(Car1List, -1)
            End If
            If GetListID(Car2List) = GetListID(Car3List) Then   'Only one car can be in the 1 spot
                SetListID(Car2List, -1)
            End If
            If GetListID(Car4List) = GetListID(Car3List) Then   'Only one car can be in the 1 spot
                SetListID(Car4List, -1)
            End If
            If GetListID(Car5List) = GetListID(Car3List) Then   'Only one car can be in the 1 spot
                SetListID(Car5List, -1)
            End If
            If GetListID(Car6List) = GetListID(Car3List) Then   'Only one car can be in the 1 spot
                SetListID(Car6List, -1)
            End If
        Else
            SetListID(Car3List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 4 version, tied to Pace4 and Cars(4) through the pace handler.
    ''' </summary>
    Private Sub Car4List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Car4List.SelectedIndexChanged
        If Me.Visible And Not Loading Then
            Pace4.Checked = False
        End If
        If GetListID(Car4List) >= 0 Then

            If GetListID(Car1List) = GetListID(Car4List) Then   'Only one car can be in the 1 spot
                SetListID(Car1List, -1)
            End If
            If GetListID(Car2List) = GetListID(Car4List) Then   'Only one car can be in the 1 spot
                SetListID(Car2List, -1)
            End If
            If GetListID(Car3List) = GetListID(Car4List) Then   'Only one car can be in the 1 spot
                SetListID(Car3List, -1)
            End If
            If GetListID(Car5List) = GetListID(Car4List) Then   'Only one car can be in the 1 spot
                SetListID(Car5List, -1)
            End If
            If GetListID(Car6List) = GetListID(Car4List) Then   'Only one car can be in the 1 spot
                SetListID(Car6List, -1)
            End If
        Else
            SetListID(Car4List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 5 version, tied to Pace5 and Cars(5) through the pace handler.
    ''' </summary>
    Private Sub Car5List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Car5List.SelectedIndexChanged
        If Me.Visible And Not Loading Then
            Pace5.Checked = False
        End If
        If GetListID(Car5List) >= 0 Then

            If GetListID(Car1List) = GetListID(Car5List) Then   'Only one car can be in the 1 spot
                SetListID(Car1List, -1)
            End If
            If GetListID(Car2List) = GetListID(Car5List) Then   'Only one car can be in the 1 spot
                SetListID(Car2List, -1)
            End If
            If GetListID(Car3List) = GetListID(Car5List) Then   'Only one car can be in the 1 spot
                SetListID(Car3List, -1)
            End If
            If GetListID(Car4List) = GetListID(Car5List) Then   'Only one car can be in the 1 spot
                SetListID(Car4List, -1)
            End If
            If GetListID(Car6List) = GetListID(Car5List) Then   'Only one car can be in the 1 spot
                SetListID(Car6List, -1)
            End If
        Else
            SetListID(Car5List, -1)
        End If
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Lane 6 version, tied to Pace6 and Cars(6) through the pace handler.
    ''' </summary>
    Private Sub Car6List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Car6List.SelectedIndexChanged
        If Me.Visible And Not Loading Then
            Pace6.Checked = False
        End If
        If GetListID(Car6List) >= 0 Then

            If GetListID(Car1List) = GetListID(Car6List) Then   'Only one car can be in the 1 spot
                SetListID(Car1List, -1)
            End If
            If GetListID(Car2List) = GetListID(Car6List) Then   'Only one car can be in the 1 spot
                SetListID(Car2List, -1)
            End If
            If GetListID(Car3List) = GetListID(Car6List) Then   'Only one car can be in the 1 spot
                SetListID(Car3List, -1)
            End If
            If GetListID(Car4List) = GetListID(Car6List) Then   'Only one car can be in the 1 spot
                SetListID(Car4List, -1)
            End If
            If GetListID(Car5List) = GetListID(Car6List) Then   'Only one car can be in the 1 spot
                SetListID(Car5List, -1)
            End If
        Else
            SetListID(Car6List, -1)
        End If

        CheckStatus()
    End Sub

    ''' <summary>
    ''' CheckStatus does not test the track, but the call keeps OK current after any list change.
    ''' </summary>
    Private Sub TrackList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackList.SelectedIndexChanged
        CheckStatus()
    End Sub

    ''' <summary>
    ''' Enables OK only when a race type is chosen and every lane is either fully empty or has both
    ''' a driver and a car; throttles and track are not required. Examples: Driver3 chosen with Car3
    ''' empty disables OK, and all lanes empty with a race type selected enables it. It relies on
    ''' the handlers having turned blank entries into SelectedIndex -1.
    ''' </summary>
    Private Sub CheckStatus()
        If RaceTypeList.SelectedIndex() = -1 Then
            OK.Enabled = False
            Exit Sub
        End If

        ' A lane with only one of driver or car set ends the check at once with OK disabled; later
        ' lanes are not examined.
        If Driver1List.SelectedIndex >= 0 Or Car1List.SelectedIndex >= 0 Then
            If Driver1List.SelectedIndex = -1 Or Car1List.SelectedIndex = -1 Then
                OK.Enabled = False
                Exit Sub
            End If
        End If
        If Driver2List.SelectedIndex >= 0 Or Car2List.SelectedIndex >= 0 Then
            If Driver2List.SelectedIndex = -1 Or Car2List.SelectedIndex = -1 Then
                OK.Enabled = False
                Exit Sub
            End If
        End If
        If Driver3List.SelectedIndex >= 0 Or Car3List.SelectedIndex >= 0 Then
            If Driver3List.SelectedIndex = -1 Or Car3List.SelectedIndex = -1 Then
                OK.Enabled = False
                Exit Sub
            End If
        End If
        If Driver4List.SelectedIndex >= 0 Or Car4List.SelectedIndex >= 0 Then
            If Driver4List.SelectedIndex = -1 Or Car4List.SelectedIndex = -1 Then
                OK.Enabled = False
                Exit Sub
            End If
        End If
        If Driver5List.SelectedIndex >= 0 Or Car5List.SelectedIndex >= 0 Then
            If Driver5List.SelectedIndex = -1 Or Car5List.SelectedIndex = -1 Then
                OK.Enabled = False
                Exit Sub
            End If
        End If
        If Driver6List.SelectedIndex >= 0 Or Car6List.SelectedIndex >= 0 Then
            If Driver6List.SelectedIndex = -1 Or Car6List.SelectedIndex = -1 Then
                OK.Enabled = False
                Exit Sub
            End If
        End If

        ' Reached only when a race type is selected and no lane failed the pairing test.
        OK.Enabled = True
    End Sub

    ''' <summary>
    ''' Lane IDs are read with GetListID, so an empty lane is stored as -1, which SetListID on the
    ''' next load treats as no selection.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If (conn.State = ConnectionState.Open) Then
            MySettings.Driver1 = GetListID(Driver1List)
            MySettings.Driver2 = GetListID(Driver2List)
            MySettings.Driver3 = GetListID(Driver3List)
            MySettings.Driver4 = GetListID(Driver4List)
            MySettings.Driver5 = GetListID(Driver5List)
            MySettings.Driver6 = GetListID(Driver6List)
            MySettings.Car1 = GetListID(Car1List)
            MySettings.Car2 = GetListID(Car2List)
            MySettings.Car3 = GetListID(Car3List)
            MySettings.Car4 = GetListID(Car4List)
            MySettings.Car5 = GetListID(Car5List)
            MySettings.Car6 = GetListID(Car6List)
            MySettings.Throttle1 = GetListID(Throttle1List)
            MySettings.Throttle2 = GetListID(Throttle2List)
            MySettings.Throttle3 = GetListID(Throttle3List)
            MySettings.Throttle4 = GetListID(Throttle4List)
            MySettings.Throttle5 = GetListID(Throttle5List)
            MySettings.Throttle6 = GetListID(Throttle6List)
            MySettings.Track = GetListID(TrackList)
        End If
        ' Limits, fuel, pace flags and race type are written even when no database was opened;
        ' fuel and pace go straight onto the Cars entries.
        MySettings.QualifyTime = QualifyTime.Value
        MySettings.RaceLimit = RaceLimit.Value
        Cars(1).StartFuel = StartFuel1.Value
        Cars(2).StartFuel = StartFuel2.Value
        Cars(3).StartFuel = StartFuel3.Value
        Cars(4).StartFuel = StartFuel4.Value
        Cars(5).StartFuel = StartFuel5.Value
        Cars(6).StartFuel = StartFuel6.Value
        Cars(1).PaceCar = Pace1.Checked
        Cars(2).PaceCar = Pace2.Checked
        Cars(3).PaceCar = Pace3.Checked
        Cars(4).PaceCar = Pace4.Checked
        Cars(5).PaceCar = Pace5.Checked
        Cars(6).PaceCar = Pace6.Checked
        ' Stored as the RaceControl.RaceTypes value of the chosen entry. Save is called only after
        ' every value above is set.
        MySettings.RaceType = GetListID(RaceTypeList)
        MySettings.Save()
        ChangesMade = True
        ' Closing raises FormClosed, which disposes the database objects.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes nothing to MySettings or Cars. Calls already made by the Pace handlers to
    ''' PaceCarSettings or MainPB took effect when they ran, and this handler does not touch them.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ChangesMade = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects the first item whose ID equals id. A negative id, or one no item has, leaves the
    ''' list with SelectedIndex -1. Example: with items blank(-1), 4 and 9, id 9 selects index 2 and
    ''' id 5 clears the list. A negative id never selects the blank entry, so a lane restored as -1
    ''' counts as empty in CheckStatus. Setting SelectedIndex raises the list's SelectedIndexChanged
    ''' handler.
    ''' </summary>
    Private Sub SetListID(ByVal mylist As ComboBox, ByVal id As Integer)
        If id >= 0 Then
            For i = 0 To (mylist.Items.Count - 1)
                ' Items(i).ID is resolved by late binding, so this works on any of the form's
                ' combo boxes as long as they hold myListItem entries.
                If mylist.Items(i).ID = id Then
                    mylist.SelectedIndex = i
                    Exit Sub
                End If
            Next
        End If
        mylist.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Returns the selected item's ID, or -1 when nothing is selected. The blank entry also returns
    ''' -1, so callers cannot tell the two cases apart by value.
    ''' </summary>
    Private Function GetListID(ByVal mylist As ComboBox) As Integer
        If mylist.SelectedIndex() >= 0 Then
            Return mylist.SelectedItem.ID()
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Sets the unit shown beside RaceLimit: laps for the lap-limited type and minutes for any
    ''' other ID. The same RaceLimit number therefore means laps or minutes depending on the type.
    ''' </summary>
    Private Sub RaceTypeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RaceTypeList.SelectedIndexChanged
        If GetListID(RaceTypeList) = RaceControl.RaceTypes.TypeGRP Then
            RaceUnitsLabel.Text = "laps"
        Else
            RaceUnitsLabel.Text = "minutes"
        End If
        CheckStatus()
    End Sub

   
    ''' <summary>
    ''' Pace car settings are requested only when the box is checked and MainPB reports both PBPro
    ''' and IsOpen. The call gets the lane's Cars entry, the lane's car ID and the track ID, and
    ''' either ID may be -1. In every other case it calls DisablePaceCar, even when the box is
    ''' checked, and the box keeps its state.
    ''' </summary>
    Private Sub Pace1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pace1.CheckedChanged
        If Pace1.Checked And MainPB.PBPro And MainPB.IsOpen Then
            PaceCarSettings.GetSettings(Cars(1), GetListID(Car1List), GetListID(TrackList))
        Else
            MainPB.DisablePaceCar(Cars(1))
        End If
    End Sub
    ''' <summary>
    ''' Same as Pace1 for lane 2, using Cars(2) and Car2List.
    ''' </summary>
    Private Sub Pace2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pace2.CheckedChanged
        If Pace2.Checked And MainPB.PBPro And MainPB.IsOpen Then
            PaceCarSettings.GetSettings(Cars(2), GetListID(Car2List), GetListID(TrackList))
        Else
            MainPB.DisablePaceCar(Cars(2))
        End If
    End Sub
    ''' <summary>
    ''' Same as Pace1 for lane 3, using Cars(3) and Car3List.
    ''' </summary>
    Private Sub Pace3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pace3.CheckedChanged
        If Pace3.Checked And MainPB.PBPro And MainPB.IsOpen Then
            PaceCarSettings.GetSettings(Cars(3), GetListID(Car3List), GetListID(TrackList))
        Else
            MainPB.DisablePaceCar(Cars(3))
        End If
    End Sub

    ''' <summary>
    ''' Same as Pace1 for lane 4, using Cars(4) and Car4List.
    ''' </summary>
    Private Sub Pace4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pace4.CheckedChanged
        If Pace4.Checked And MainPB.PBPro And MainPB.IsOpen Then
            PaceCarSettings.GetSettings(Cars(4), GetListID(Car4List), GetListID(TrackList))
        Else
            MainPB.DisablePaceCar(Cars(4))
        End If
    End Sub

    ''' <summary>
    ''' Same as Pace1 for lane 5, using Cars(5) and Car5List.
    ''' </summary>
    Private Sub Pace5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pace5.CheckedChanged
        If Pace5.Checked And MainPB.PBPro And MainPB.IsOpen Then
            PaceCarSettings.GetSettings(Cars(5), GetListID(Car5List), GetListID(TrackList))
        Else
            MainPB.DisablePaceCar(Cars(5))
        End If
    End Sub

    ''' <summary>
    ''' Same as Pace1 for lane 6, using Cars(6) and Car6List.
    ''' </summary>
    Private Sub Pace6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pace6.CheckedChanged
        If Pace6.Checked And MainPB.PBPro And MainPB.IsOpen Then
            PaceCarSettings.GetSettings(Cars(6), GetListID(Car6List), GetListID(TrackList))
        Else
            MainPB.DisablePaceCar(Cars(6))
        End If
    End Sub

End Class
