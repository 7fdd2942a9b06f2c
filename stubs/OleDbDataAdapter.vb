' Stand-in for the Jet OLE DB provider's OleDbDataAdapter (System.Data.OleDb throws NotImplementedException under Mono): the Data Source file holds its database as SQL text, run into an in-memory SQLite database before the SELECT.
Imports System.Data.Common
Imports System.IO
Imports Microsoft.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        Private ReadOnly sSelect As String
        Private ReadOnly sConnexio As String

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            sSelect = selectCommandText
            sConnexio = selectConnectionString
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim cb As New DbConnectionStringBuilder()
            cb.ConnectionString = sConnexio
            Dim RutaBD As Object = Nothing
            If Not cb.TryGetValue("Data Source", RutaBD) OrElse CStr(RutaBD) = "" Then
                Throw New ArgumentException("Data Source")
            End If
            Dim Script As String = File.ReadAllText(CStr(RutaBD))

            SQLitePCL.Batteries_V2.Init()
            ' Each Fill runs the whole script again into a new in-memory database. Nothing written
            ' during one call survives to the next, whereas the real adapter reads the database
            ' file itself.
            Using conn As New SqliteConnection("Data Source=:memory:")
                conn.Open()
                Using cmd As SqliteCommand = conn.CreateCommand()
                    cmd.CommandText = Script
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As SqliteCommand = conn.CreateCommand()
                    cmd.CommandText = sSelect
                    Using rd As SqliteDataReader = cmd.ExecuteReader()
                        Dim Cols(rd.FieldCount - 1) As Integer
                        For i As Integer = 0 To rd.FieldCount - 1
                            Dim Nom As String = rd.GetName(i)
                            If Not dataTable.Columns.Contains(Nom) Then
                                dataTable.Columns.Add(Nom, TipusColumna(rd.GetDataTypeName(i)))
                            End If
                            Cols(i) = dataTable.Columns.IndexOf(Nom)
                        Next
                        Dim n As Integer = 0
                        While rd.Read()
                            ' Every result row is added as a new row. The real Fill, when the
                            ' table has a primary key, updates the row with a matching key instead
                            ' of adding another.
                            Dim fila As DataRow = dataTable.NewRow()
                            For i As Integer = 0 To rd.FieldCount - 1
                                If rd.IsDBNull(i) Then
                                    fila(Cols(i)) = DBNull.Value
                                Else
                                    fila(Cols(i)) = Convert.ChangeType(rd.GetValue(i), dataTable.Columns(Cols(i)).DataType)
                                End If
                            Next
                            dataTable.Rows.Add(fila)
                            n += 1
                        End While
                        Return n
                    End Using
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Column types are limited to Integer, Double or String, picked by a substring of SQLite's
        ''' declared type name. "INTEGER" and "BIGINT" give Integer, "DOUBLE PRECISION" gives
        ''' Double, and "DATETIME" or "DECIMAL" fall through to String. The Jet provider instead
        ''' maps each column to its own .NET type, such as DateTime, Decimal or Boolean.
        ''' </summary>
        Private Shared Function TipusColumna(ByVal Declarat As String) As Type
            Dim d As String = UCase(Declarat)
            If d.Contains("INT") Then Return GetType(Integer)
            If d.Contains("REAL") OrElse d.Contains("DOUB") OrElse d.Contains("FLOA") Then Return GetType(Double)
            Return GetType(String)
        End Function

    End Class

End Namespace
