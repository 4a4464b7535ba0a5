Imports System.Data.SQLite

''' <summary>
''' One connection to the program's SQLite file. The schema is created when the file lacks it.
''' Values reach the SQL as parameters @p0, @p1, ... in the order given.
''' </summary>
Public MustInherit Class CDatabaseBase
    ''' <summary>
    ''' Opened once in the constructor and used by every command that this class and its subclasses
    ''' build.
    ''' </summary>
    Protected ReadOnly mConn As SQLiteConnection

    ''' <summary>
    ''' The schema statements run from the base constructor, before any subclass constructor body,
    ''' in the order of DatabaseSchema.Tables. Because of IF NOT EXISTS, reopening a file keeps its
    ''' tables and rows. A table that already exists with other columns is left as it is.
    ''' </summary>
    Public Sub New(pFileName As String)
        mConn = New SQLiteConnection("Data Source=" & pFileName)
        mConn.Open()
        For Each vSql As String In DatabaseSchema.Tables
            Execute(vSql)
        Next
    End Sub

    Protected Function NewCommand(pSql As String, pParams() As Object) As SQLiteCommand
        Dim vCmd As New SQLiteCommand(pSql, mConn)
        For i As Integer = 0 To pParams.Length - 1
            vCmd.Parameters.AddWithValue("@p" & i, If(pParams(i), DBNull.Value))
        Next
        Return vCmd
    End Function

    ''' <summary>
    ''' All rows are read into the table before the reader and command are disposed. A query that
    ''' matches nothing gives a table with its columns and no rows.
    ''' </summary>
    Protected Function Query(pSql As String, ParamArray pParams() As Object) As DataTable
        Dim vTable As New DataTable
        Using vCmd = NewCommand(pSql, pParams), vReader = vCmd.ExecuteReader()
            vTable.Load(vReader)
        End Using
        Return vTable
    End Function

    ''' <summary>
    ''' Returns how many rows the statement inserted, changed or deleted.
    ''' </summary>
    Protected Function Execute(pSql As String, ParamArray pParams() As Object) As Integer
        Using vCmd = NewCommand(pSql, pParams)
            Return vCmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Gives the first column of the first row. The result is Nothing when there is no row and
    ''' DBNull.Value when that column is NULL, so callers must handle both, as SelectClassName does.
    ''' </summary>
    Protected Function Scalar(pSql As String, ParamArray pParams() As Object) As Object
        Using vCmd = NewCommand(pSql, pParams)
            Return vCmd.ExecuteScalar()
        End Using
    End Function
End Class

''' <summary>The reads: every call returns a DataTable or a value.</summary>
Partial Public Class CDatabaseRead
    Inherits CDatabaseBase
    ''' <summary>
    ''' Each instance opens its own connection, and the base constructor runs the schema statements
    ''' again on it.
    ''' </summary>
    Public Sub New(pFileName As String)
        MyBase.New(pFileName)
    End Sub
End Class

''' <summary>The writes, on their own connection.</summary>
Partial Public Class CDatabaseWrite
    Inherits CDatabaseBase
    ''' <summary>
    ''' Writes use this second connection, so their transactions in the batch methods cover only
    ''' statements sent through it.
    ''' </summary>
    Public Sub New(pFileName As String)
        MyBase.New(pFileName)
    End Sub
End Class

''' <summary>
''' Class ids are unique only within an event, since classes is keyed by event_id and id. Entry and
''' session ids come from AUTOINCREMENT and never repeat across events. The events table holds id
''' rather than event_id, so the deletes that find tables by column name remove its row separately.
''' </summary>
Friend Module DatabaseSchema
    Public ReadOnly Tables As String() = {
        "CREATE TABLE IF NOT EXISTS events (id INTEGER PRIMARY KEY, event_name TEXT NOT NULL DEFAULT '', first_date TEXT, event_dates INTEGER NOT NULL DEFAULT 1, " &
            "cp_race_count INTEGER NOT NULL DEFAULT 0, qf_race_count INTEGER NOT NULL DEFAULT 0, final_race_count INTEGER NOT NULL DEFAULT 0)",
        "CREATE TABLE IF NOT EXISTS classes (event_id INTEGER NOT NULL, id INTEGER NOT NULL, class_name TEXT NOT NULL DEFAULT '', run_order INTEGER NOT NULL DEFAULT 0, " &
            "cp_race_mode INTEGER, cp_race_time INTEGER, cp_race_type INTEGER, cp_start_type INTEGER, cp_heat_max_size INTEGER, cp_heat_count INTEGER, cp_grid_order INTEGER, cp_point_num INTEGER, " &
            "qf_race_mode INTEGER, qf_race_time INTEGER, qf_race_type INTEGER, qf_start_type INTEGER, qf_heat_max_size INTEGER, qf_heat_count INTEGER, qf_grid_order INTEGER, qf_point_num INTEGER, " &
            "final_race_mode INTEGER, final_race_time INTEGER, final_race_time_a INTEGER, final_race_type INTEGER, final_start_type INTEGER, final_heat_max_size_a INTEGER, final_heat_max_size INTEGER, " &
            "final_heat_count INTEGER, final_grid_order INTEGER, final_point_num INTEGER, PRIMARY KEY (event_id, id))",
        "CREATE TABLE IF NOT EXISTS entries (id INTEGER PRIMARY KEY AUTOINCREMENT, event_id INTEGER NOT NULL, class_id INTEGER NOT NULL, tp_no TEXT NOT NULL DEFAULT '', " &
            "driver_name TEXT NOT NULL DEFAULT '', driver_memo TEXT NOT NULL DEFAULT '', driver_team TEXT NOT NULL DEFAULT '', mail_add TEXT NOT NULL DEFAULT '', " &
            "cp_order INTEGER, cp_heat TEXT, cp_car_no INTEGER, qf_order INTEGER, qf_heat TEXT, qf_car_no INTEGER, final_order INTEGER, final_heat TEXT, final_car_no INTEGER)",
        "CREATE TABLE IF NOT EXISTS suggest_hide (tp_no TEXT NOT NULL, driver_name TEXT NOT NULL, driver_memo TEXT NOT NULL, driver_team TEXT NOT NULL, " &
            "PRIMARY KEY (tp_no, driver_name, driver_memo, driver_team))",
        "CREATE TABLE IF NOT EXISTS sessions (id INTEGER PRIMARY KEY AUTOINCREMENT, event_id INTEGER NOT NULL, class_id INTEGER NOT NULL, round_cd INTEGER NOT NULL, " &
            "round_num INTEGER NOT NULL, heat TEXT NOT NULL DEFAULT '', tp_no TEXT NOT NULL, laps INTEGER NOT NULL DEFAULT 0, lap_adjust INTEGER NOT NULL DEFAULT 0, " &
            "session_time REAL NOT NULL DEFAULT 0, time_adjust REAL NOT NULL DEFAULT 0, best_lap REAL, cont2_best_lap REAL, cont3_best_lap REAL)",
        "CREATE TABLE IF NOT EXISTS result_point (event_id INTEGER NOT NULL, class_id INTEGER NOT NULL, round_cd INTEGER NOT NULL, tp_no TEXT NOT NULL, " &
            "idx INTEGER NOT NULL, point INTEGER, laps INTEGER, race_time INTEGER, valid_point INTEGER, total_point INTEGER, best_round INTEGER, " &
            "best_laps INTEGER, best_race_time INTEGER)",
        "CREATE TABLE IF NOT EXISTS final_order (event_id INTEGER NOT NULL, class_id INTEGER NOT NULL, heat_name TEXT NOT NULL, col INTEGER NOT NULL, row INTEGER NOT NULL)",
        "CREATE TABLE IF NOT EXISTS schedule (event_id INTEGER NOT NULL, seq INTEGER NOT NULL, row_type INTEGER NOT NULL, round_cd INTEGER, round_num INTEGER, class_id INTEGER, " &
            "heat TEXT, disp_name TEXT, duration_min INTEGER, start_time TEXT, PRIMARY KEY (event_id, seq))",
        "CREATE TABLE IF NOT EXISTS schedule_conf (event_id INTEGER PRIMARY KEY, interchange_min INTEGER NOT NULL DEFAULT 0, event_fingerprint TEXT)"
    }
End Module
