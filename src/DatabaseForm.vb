Imports System.Data.OleDb

''' <summary>
''' Edits the rows of the CAR, DRIVER, TRACK and THROTTLE tables in grids. Edits stay in the tables
''' until OK writes them all; Cancel drops them.
''' </summary>
Public Class DatabaseForm
    ''' <summary>
    ''' Set True by OK after saving and False by Cancel. Closing from the title bar leaves it
    ''' unchanged.
    ''' </summary>
    Public ChangesMade As Boolean

    Private conn As OleDbConnection
    Private carAdapter As OleDbDataAdapter
    Private carBuilder As OleDbCommandBuilder
    Private carTable As DataTable
    Private driverAdapter As OleDbDataAdapter
    Private driverBuilder As OleDbCommandBuilder
    Private driverTable As DataTable
    Private trackAdapter As OleDbDataAdapter
    Private trackBuilder As OleDbCommandBuilder
    Private trackTable As DataTable
    Private throttleAdapter As OleDbDataAdapter
    Private throttleBuilder As OleDbCommandBuilder
    Private throttleTable As DataTable

    Private Sub DatabaseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
            conn.Open()
        Catch ex As Exception
        End Try

        ' Each table is read whole. The command builders write the added, changed and deleted rows
        ' back when OK calls Update. The ID key is hidden from the grids, so it is never typed.
        If (conn.State = ConnectionState.Open) Then
            carAdapter = New OleDbDataAdapter("SELECT * FROM CAR", conn)
            carBuilder = New OleDbCommandBuilder(carAdapter)
            carTable = New DataTable
            carAdapter.Fill(carTable)
            carTable.Columns("ID").ColumnMapping = MappingType.Hidden
            ' Car.LoadData reads COLOUR without a null check, so a new car starts with a colour.
            carTable.Columns("COLOUR").DefaultValue = Color.Red.ToArgb
            CarSource.DataSource = carTable
            CarGrid.DataSource = CarSource

            driverAdapter = New OleDbDataAdapter("SELECT * FROM DRIVER", conn)
            driverBuilder = New OleDbCommandBuilder(driverAdapter)
            driverTable = New DataTable
            driverAdapter.Fill(driverTable)
            driverTable.Columns("ID").ColumnMapping = MappingType.Hidden
            DriverSource.DataSource = driverTable
            DriverGrid.DataSource = DriverSource

            trackAdapter = New OleDbDataAdapter("SELECT * FROM TRACK", conn)
            trackBuilder = New OleDbCommandBuilder(trackAdapter)
            trackTable = New DataTable
            trackAdapter.Fill(trackTable)
            trackTable.Columns("ID").ColumnMapping = MappingType.Hidden
            TrackSource.DataSource = trackTable
            TrackGrid.DataSource = TrackSource

            throttleAdapter = New OleDbDataAdapter("SELECT * FROM THROTTLE", conn)
            throttleBuilder = New OleDbCommandBuilder(throttleAdapter)
            throttleTable = New DataTable
            throttleAdapter.Fill(throttleTable)
            throttleTable.Columns("ID").ColumnMapping = MappingType.Hidden
            ThrottleSource.DataSource = throttleTable
            ThrottleGrid.DataSource = ThrottleSource
        End If
        UpdateThrottleChart()
    End Sub

    Private Sub DatabaseForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Adapters and tables are created only when the connection opened in Load, so the same
        ' state check guards their disposal.
        If (conn.State = ConnectionState.Open) Then
            conn.Close()
            carTable.Dispose()
            carBuilder.Dispose()
            carAdapter.Dispose()
            driverTable.Dispose()
            driverBuilder.Dispose()
            driverAdapter.Dispose()
            trackTable.Dispose()
            trackBuilder.Dispose()
            trackAdapter.Dispose()
            throttleTable.Dispose()
            throttleBuilder.Dispose()
            throttleAdapter.Dispose()
            conn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes every table's changes, then closes. If an Update throws, ChangesMade is not set and
    ''' the form stays open.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Commit the row being edited so the tables hold it before Update.
        CarSource.EndEdit()
        DriverSource.EndEdit()
        TrackSource.EndEdit()
        ThrottleSource.EndEdit()
        If (conn.State = ConnectionState.Open) Then
            ' Race settings and the cars read each name as a string, so a row without one is refused.
            For Each page As TabPage In Tabs.TabPages
                Tabs.SelectedTab = page
                Dim column As String = If(page Is CarPage, "DESCRIPTION", "NAME")
                For Each row As DataRowView In ShownSource()
                    If row(column).ToString.Trim = "" Then
                        MsgBox("Each row on the " & page.Text & " page needs a " & column & ".")
                        ShownSource().Position = ShownSource().IndexOf(row)
                        Exit Sub
                    End If
                Next
            Next
            carAdapter.Update(carTable)
            driverAdapter.Update(driverTable)
            trackAdapter.Update(trackTable)
            throttleAdapter.Update(throttleTable)
        End If
        ChangesMade = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ChangesMade = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends an empty row to the shown tab's table and selects it. The grids do not add rows
    ''' themselves.
    ''' </summary>
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim table As DataTable = ShownSource().DataSource
        table.Rows.Add(table.NewRow())
        ShownSource().Position = ShownSource().Count - 1
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If ShownSource().Current IsNot Nothing Then ShownSource().RemoveCurrent()
    End Sub

    Private Function ShownSource() As BindingSource
        Select Case Tabs.SelectedIndex
            Case 0
                Return CarSource
            Case 1
                Return DriverSource
            Case 2
                Return TrackSource
            Case Else
                Return ThrottleSource
        End Select
    End Function

    Private Sub ColourButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColourButton.Click
        ' COLOUR holds the packed ARGB integer that Car.LoadData reads with Color.FromArgb.
        If CarSource.Current Is Nothing Then Exit Sub
        If IsNumeric(CarSource.Current("COLOUR")) Then ColourDialog.Color = Color.FromArgb(CarSource.Current("COLOUR"))
        If ColourDialog.ShowDialog() = DialogResult.OK Then
            CarSource.Current("COLOUR") = ColourDialog.Color.ToArgb
            CarSource.ResetCurrentItem()
        End If
    End Sub

    Private Sub PictureButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureButton.Click
        ' PICTURE holds the image file path that MainForm loads into the car's picture box.
        If CarSource.Current Is Nothing Then Exit Sub
        If PictureDialog.ShowDialog() = DialogResult.OK Then
            CarSource.Current("PICTURE") = PictureDialog.FileName
            CarSource.ResetCurrentItem()
        End If
    End Sub

    Private Sub CarGrid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles CarGrid.CellFormatting
        ' The colour cell is painted in the colour it holds.
        If CarGrid.Columns(e.ColumnIndex) Is CarGrid.Columns("COLOUR") AndAlso IsNumeric(e.Value) Then
            e.CellStyle.BackColor = Color.FromArgb(e.Value)
            e.CellStyle.SelectionBackColor = e.CellStyle.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Adds a map whose sixteen values run evenly from the controller minimum to its maximum.
    ''' Like any other edit it is written only by OK.
    ''' </summary>
    Private Sub NewMapButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewMapButton.Click
        If CreateThrottleMap.ShowDialog() = DialogResult.OK Then
            Dim tmin As Integer = CreateThrottleMap.ThrottleMin.Value
            Dim tmax As Integer = CreateThrottleMap.ThrottleMax.Value
            Dim map As DataRow = throttleTable.NewRow()
            map("NAME") = "Linear " & tmin & "-" & tmax
            For i As Integer = 1 To 16
                map("VAL" & i) = CInt(tmin + (tmax - tmin) * (i - 1) / 15)
            Next
            throttleTable.Rows.Add(map)
            ' The new map is the last row; selecting it draws it.
            ThrottleSource.Position = ThrottleSource.Count - 1
        End If
    End Sub

    Private Sub ThrottleSource_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThrottleSource.CurrentChanged, ThrottleSource.ListChanged
        ' Another map was selected or a value was edited.
        UpdateThrottleChart()
    End Sub

    ''' <summary>
    ''' Draws the selected map's sixteen values, or the first map when none is selected. While the
    ''' form is not open (MainForm calls this at start and after preferences change) the first map
    ''' is read from the database; with no database the chart stays empty.
    ''' </summary>
    Public Sub UpdateThrottleChart()
        Dim map As DataRowView = Nothing

        If conn IsNot Nothing AndAlso conn.State = ConnectionState.Open Then
            map = ThrottleSource.Current
        Else
            Try
                Dim mapConn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MySettings.DBFile)
                mapConn.Open()
                Dim mapAdapter As New OleDbDataAdapter("SELECT * FROM THROTTLE", mapConn)
                Dim mapTable As New DataTable
                mapAdapter.Fill(mapTable)
                If mapTable.Rows.Count > 0 Then map = mapTable.DefaultView(0)
                mapAdapter.Dispose()
                mapConn.Close()
                mapConn.Dispose()
            Catch ex As Exception
            End Try
        End If

        ThrottleChart.GraphPane.Title.Text = ""
        ThrottleChart.GraphPane.XAxis.Title.Text = "Controller position"
        ThrottleChart.GraphPane.YAxis.Title.Text = "Throttle value"
        ThrottleChart.GraphPane.XAxis.Scale.Min = 1
        ThrottleChart.GraphPane.XAxis.Scale.Max = 16
        ThrottleChart.GraphPane.YAxis.Scale.Min = 0
        ThrottleChart.GraphPane.YAxis.Scale.Max = 63
        ThrottleChart.GraphPane.CurveList.Clear()
        If map IsNot Nothing Then
            ThrottleChart.GraphPane.Title.Text = map("NAME").ToString
            Dim points As New ZedGraph.PointPairList
            For i As Integer = 1 To 16
                If IsNumeric(map("VAL" & i)) Then points.Add(i, map("VAL" & i))
            Next
            ThrottleChart.GraphPane.AddCurve("", points, Color.Red, ZedGraph.SymbolType.Square)
        End If
        ThrottleChart.AxisChange()
        ThrottleChart.Refresh()
    End Sub

End Class
