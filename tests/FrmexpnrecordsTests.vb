''' <summary>
''' Drives the expenditure records form through its controls on a throwaway database and checks the
''' grid, the year and month drop-downs and the total labels. ShowScreen builds a fresh SQLite file
''' in a random temp folder and points DataDirectory at it, so OleDbConnection finds the file
''' already there and skips building it; only then is the form made. ChooseYear, Show and PressShow
''' act as a user would, and GridColumn reads one grid column back for the assertions.
''' </summary>
Public Class FrmexpnrecordsTests
    ' Shows the form, as the program starts it, on a database of its own made from mimenia_data.sql
    ' with expenditure in 2024 and 2025 and fees in some of those months only.
    Private Function ShowScreen() As frmexpnrecords
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        ' This must be set before the form is made, because OleDbConnection resolves
        ' |DataDirectory| from it and would otherwise use the program's folder.
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(folder, "mimenia_data.accdb"))
            connection.Open()
            ' Runs the same schema script that OleDbConnection runs for a missing file, so the
            ' rows below go into the tables the form reads.
            Using create As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mimenia_data.sql")), connection)
                create.ExecuteNonQuery()
            End Using
            ' Each row binds by position to the three ?. January 2025 gets two expenditures, 40 +
            ' 60 = 100, the total ShowingAMonthGivesItsRowsAndTotals expects.
            Const expenditure = "Insert into expendature_records (year_expendature, month_expedature, rup) Values (?, ?, ?)"
            Insert(connection, expenditure, 2024, "January", 100)
            Insert(connection, expenditure, 2024, "February", 250)
            Insert(connection, expenditure, 2025, "January", 40)
            Insert(connection, expenditure, 2025, "January", 60)
            Insert(connection, expenditure, 2025, "March", 75)
            Const fee = "Insert into fee_records (year_fee, month_fee, rup_pay) Values (?, ?, ?)"
            ' The two January 2025 fees give 500 + 300 = 800, while the 2024 January and 2025
            ' February fees must stay out of that total.
            Insert(connection, fee, 2025, "January", 500)
            Insert(connection, fee, 2025, "January", 300)
            Insert(connection, fee, 2024, "January", 999)
            Insert(connection, fee, 2025, "February", 111)
        End Using
        Dim screen As New frmexpnrecords()
        screen.Show()
        Return screen
    End Function

    Private Sub Insert(connection As SqliteConnection, sql As String, ParamArray values As Object())
        Using command As New SqliteCommand(sql, connection)
            For Each value In values
                ' The parameters carry no names, so they bind in the order they are added,
                ' matching the order of the ?.
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub ChooseYear(screen As frmexpnrecords, year As String)
        ' IndexOf gives -1 for a year not in the list, which clears the selection instead of
        ' throwing.
        screen.year_fee_drop.SelectedIndex = screen.year_fee_drop.Items.IndexOf(year)
    End Sub

    Private Sub Show(screen As frmexpnrecords, year As String, month As String)
        ChooseYear(screen, year)
        screen.cbmonth.SelectedIndex = screen.cbmonth.Items.IndexOf(month)
        screen.Button2.PerformClick()
    End Sub

    ' Presses Show, closing each message box that it brings up, and gives back their captions.
    Private Function PressShow(screen As frmexpnrecords) As List(Of String)
        Dim captions As New List(Of String)
        ' A message box blocks PerformClick inside its own loop. The timer still ticks there every
        ' 100 ms, records each modal window's caption and closes it so the click can return.
        ' ToArray copies the list before Close changes OpenForms.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToArray()
                                            captions.Add(box.Text)
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            screen.Button2.PerformClick()
        End Using
        Return captions
    End Function

    Private Function GridColumn(screen As frmexpnrecords, column As String) As Object()
        Return screen.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(column).Value).ToArray()
    End Function

    <Fact>
    Public Sub OpeningListsEveryRowNewestFirstAndEachYearOnce()
        Using screen = ShowScreen()
            ' SQLite integers come back as Long, so the expected values are written as Long: five
            ' expenditure rows, newest first.
            Assert.Equal(New Object() {5L, 4L, 3L, 2L, 1L}, GridColumn(screen, "sr_no"))
            Assert.Equal({"2024", "2025"}, screen.year_fee_drop.Items.Cast(Of String)().OrderBy(Function(y) y))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAYearListsOnlyItsMonths()
        Using screen = ShowScreen()
            ChooseYear(screen, "2024")
            ChooseYear(screen, "2025")
            ' Choosing 2024 first shows the month list is replaced, not added to. 2025 has January
            ' twice and March once, and each is listed once.
            Assert.Equal({"January", "March"}, screen.cbmonth.Items.Cast(Of String)().OrderBy(Function(m) m))
            Assert.True(screen.cbmonth.Visible)
            Assert.True(screen.Label2.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ShowingAMonthGivesItsRowsAndTotals()
        Using screen = ShowScreen()
            Show(screen, "2025", "January")
            ' Rows 3 and 4 are the January 2025 expenditures, and their order in the grid is not
            ' checked.
            Assert.Equal(New Object() {3L, 4L}, GridColumn(screen, "sr_no").OrderBy(Function(n) n))
            Assert.Equal("Total submit fee of your choosen month is 800 Rs.", screen.Label4.Text)
            Assert.Equal("Total expendature of your choosen month is 100 Rs.", screen.Label5.Text)
            Assert.True(screen.Label4.Visible)
            Assert.True(screen.Label5.Visible)
            Assert.Equal({"2024", "2025"}, screen.year_fee_drop.Items.Cast(Of String)().OrderBy(Function(y) y))
        End Using
    End Sub

    <Fact>
    Public Sub ATypedYearThatIsNotANumberIsRefused()
        Using screen = ShowScreen()
            ChooseYear(screen, "2025")
            screen.cbmonth.SelectedIndex = screen.cbmonth.Items.IndexOf("January")
            screen.year_fee_drop.Text = "abc"
            ' The text "abc" replaces the chosen year. One box captioned Error appears, the grid
            ' keeps all five rows and the fee total stays hidden.
            Assert.Equal({"Error"}, PressShow(screen))
            Assert.Equal(5, screen.DataGridView1.Rows.Count)
            Assert.False(screen.Label4.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AMonthWithNoFeesSaysSo()
        Using screen = ShowScreen()
            ' March 2025 has an expenditure of 75 but no fee rows.
            Show(screen, "2025", "March")
            Assert.Equal("No submit fee for this Month.", screen.Label4.Text)
            Assert.Equal("Total expendature of your choosen month is 75 Rs.", screen.Label5.Text)
        End Using
    End Sub
End Class
