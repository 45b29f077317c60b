' Shows the expenditure table in a grid and lets the user narrow it to one year and month, then
' reports that month's total fee income and total expenditure. Loading binds every row and fills
' the year list. Choosing a year fills the month list and reveals it, and the search button
' rebinds the grid and sets two labels from SUM queries. Each query opens its own connection to
' the same Access file through ACE OLEDB. Later steps read the year back from the year box's text
' and parse it as an integer, so they depend on that box holding a whole number.
Imports System.Data.OleDb

Public Class frmexpnrecords
    Private Sub frmexpnrecords_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call BindGrid_fill_all_data()
        Call year_drop_fill()
    End Sub
    Private Sub BindGrid_fill_all_data()
        ' Sorting descending puts the row with the highest sr_no first.
        Dim query As String = "Select * from expendature_records order by sr_no desc"
        Dim connetionString As String
        connetionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\mimenia_data.accdb"

        Using connection As New OleDbConnection(connetionString)
            Using cmd = New OleDbCommand(query, connection)
                cmd.CommandType = CommandType.Text
                Using ad = New OleDbDataAdapter(cmd)
                    Using ds = New DataSet()
                        ' Fill opens and closes the connection itself, which is why this method
                        ' never calls Open.
                        ad.Fill(ds)
                        DataGridView1.DataSource = ds.Tables(0)
                    End Using
                End Using
            End Using
        End Using
    End Sub

    Private Sub year_drop_fill()
        ' Distinct lists each stored year once. CStr turns each year into text, which
        ' month_drop_fill later parses back into an integer.
        Dim query As String = "Select Distinct year_expendature From expendature_records"
        Dim connetionString As String
        Dim reader As OleDbDataReader
        connetionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\mimenia_data.accdb"

        Using connection As New OleDbConnection(connetionString)
            Using cmd = New OleDbCommand(query, connection)
                connection.Open()
                reader = cmd.ExecuteReader()
                ' The list is cleared before reading so that repeat calls, such as the one after
                ' each search, do not add the same years twice.
                year_fee_drop.Items.Clear()
                Do While reader.Read()
                    year_fee_drop.Items.Add(CStr(reader.Item(0)))
                Loop
                connection.Close()
            End Using
        End Using
    End Sub
    Private Sub year_fee_drop_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles year_fee_drop.SelectedIndexChanged
        Call month_drop_fill()
        ' The month box and its label appear only once a year has been picked and its months have
        ' been loaded.
        cbmonth.Visible = True
        Label2.Visible = True
    End Sub
    Private Sub month_drop_fill()
        Dim year_fill As Integer = Integer.Parse(year_fee_drop.Text)
        ' year_fill is an Integer, so only digits are joined into the SQL. Only months that have
        ' expenditure rows in that year are listed.
        Dim query As String = "Select Distinct month_expedature From expendature_records where year_expendature=" & year_fill
        Dim connetionString As String
        Dim reader As OleDbDataReader
        connetionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\mimenia_data.accdb"

        Using connection As New OleDbConnection(connetionString)
            Using cmd = New OleDbCommand(query, connection)
                connection.Open()
                cbmonth.Items.Clear()
                reader = cmd.ExecuteReader()
                Do While reader.Read()
                    cbmonth.Items.Add(CStr(reader.Item(0)))
                Loop
                connection.Close()
            End Using
        End Using
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' These strings must match the placeholder Text set in the designer. Otherwise an
        ' untouched box passes this check and Integer.Parse fails later. A year typed into the
        ' box that is not a whole number is refused here too, for the same reason.
        If cbmonth.Text = "Select Month" Or year_fee_drop.Text = "Select Year" Or Not Integer.TryParse(year_fee_drop.Text, Nothing) Then
            MessageBox.Show("Please fill the fields.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' The grid and both totals read the current year and month text. year_drop_fill comes
            ' last because calculate_fee and calculate_expnd both empty the year list.
            Call BindGrid_fill_via_yearmonth()
            Call calculate_fee()
            Call calculate_expnd()
            Label4.Visible = True
            Label5.Visible = True
            Call year_drop_fill()
        End If

    End Sub
    Private Sub calculate_fee()
        Dim year_fill As Integer = Integer.Parse(year_fee_drop.Text)
        Dim month_fill As String = cbmonth.Text
        ' SUM returns a single row, which is NULL when no fee row matches. The month is bound to
        ' the positional ? placeholder, and OleDb matches parameters by position, not by name. If
        ' the month text has no wildcard, LIKE acts as an exact match.
        Dim query As String = "Select SUM(fee_records.rup_pay) From fee_records Where year_fee=" & year_fill & " And month_fee like ?"
        Dim connetionString As String
        Dim connection As OleDbConnection
        Dim reader As OleDbDataReader
        connetionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\mimenia_data.accdb"

        connection = New OleDbConnection(connetionString)
        Using connection
            Using cmd = New OleDbCommand(query, connection)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@month_fill", month_fill)
                connection.Open()
                reader = cmd.ExecuteReader()
                ' Emptying the year list here is why Button2_Click reloads it afterwards.
                year_fee_drop.Items.Clear()
                Do While reader.Read()
                    ' For example, two matching rows with rup_pay 500 and 300 set the label to
                    ' "...is 800 Rs.". With no matching rows, SUM gives NULL and the "No submit
                    ' fee" text is shown.
                    If reader.IsDBNull(0) Then
                        Label4.Text = "No submit fee for this Month."
                    Else
                        Label4.Text = "Total submit fee of your choosen month is " & reader.Item(0) & " Rs."
                    End If

                Loop
                connection.Close()
            End Using
        End Using
    End Sub
    Private Sub calculate_expnd()
        Dim year_fill As Integer = Integer.Parse(year_fee_drop.Text)
        Dim month_fill As String = cbmonth.Text
        ' This query has the same shape as the one in calculate_fee but sums rup from
        ' expendature_records, and its result goes to Label5.
        Dim query As String = "Select SUM(expendature_records.rup) From expendature_records Where year_expendature=" & year_fill & " And month_expedature like ?"
        Dim connetionString As String
        Dim connection As OleDbConnection
        Dim reader As OleDbDataReader
        connetionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\mimenia_data.accdb"

        connection = New OleDbConnection(connetionString)
        Using connection
            Using cmd = New OleDbCommand(query, connection)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@month_fill", month_fill)
                connection.Open()
                reader = cmd.ExecuteReader()
                year_fee_drop.Items.Clear()
                Do While reader.Read()
                    ' For example, matching rows with rup 100, 250 and 50 set the label to a total
                    ' of 400 Rs.
                    If reader.IsDBNull(0) Then
                        Label5.Text = "No expendature for this Month."
                    Else
                        Label5.Text = "Total expendature of your choosen month is " & reader.Item(0) & " Rs."
                    End If
                Loop
                connection.Close()
            End Using
        End Using
    End Sub
    Private Sub BindGrid_fill_via_yearmonth()
        Dim year_fill As Integer
        Try
            ' Button2_Click lets only a whole-number year through, so this parse does not fail.
            year_fill = Integer.Parse(year_fee_drop.Text)
        Catch ex As Exception
            ' If the parse fails, the message is shown and year_fill stays 0, so the query below
            ' still runs with year 0.
            MsgBox(ex.Message)

        End Try

        Dim month_fill As String = cbmonth.Text
        ' The grid is limited to rows of the chosen year whose month matches the ? parameter.
        Dim query As String = "Select * from expendature_records  Where year_expendature=" & year_fill & " And month_expedature like ?"
        Dim connetionString As String
        Dim connection As OleDbConnection
        connetionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\mimenia_data.accdb"

        connection = New OleDbConnection(connetionString)
        Using connection
            Using cmd = New OleDbCommand(query, connection)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@month_fill", month_fill)
                Using ad = New OleDbDataAdapter(cmd)
                    Using ds = New DataSet()
                        Try

                            ' "mimenia_data" only names the table inside the DataSet, and
                            ' Tables(0) is that same table. If Fill throws, a message is shown and
                            ' the grid keeps its previous source.
                            ad.Fill(ds, "mimenia_data")
                            DataGridView1.DataSource = ds.Tables(0)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                        connection.Close()
                    End Using
                End Using
            End Using
        End Using

    End Sub
End Class
