Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Theatres, their tables and table blocks, kept in the SQLite database that the connection
    ''' string TheatreDB names.
    ''' </summary>
    Public Class TheaterBLL

#Region " Lookups"
        ''' <summary>
        ''' Theatres (TH_CODE, THC_DESC): all of them when code is empty, else that one.
        ''' </summary>
        Public Function GetTheatreDetails(ByVal code As String) As DataTable
            Return GetTable("SELECT TH_CODE, THC_DESC FROM THEATRE WHERE @code = '' OR TH_CODE = @code ORDER BY TH_CODE",
                            New SqliteParameter("@code", code))
        End Function

        ''' <summary>
        ''' The theatre's tables (OT_CODE, OTC_DESC): all of them when tableCode is empty, else that one.
        ''' </summary>
        Public Function GetTheatreTableDetails(ByVal tableCode As String, ByVal theatreCode As String) As DataTable
            Return GetTable("SELECT OT_CODE, OTC_DESC FROM THEATRE_TABLE WHERE OT_THCODE = @theatre AND (@table = '' OR OT_CODE = @table) ORDER BY OT_CODE",
                            New SqliteParameter("@theatre", theatreCode), New SqliteParameter("@table", tableCode))
        End Function

        ''' <summary>
        ''' The block with that serial number, with its theatre's and table's names.
        ''' </summary>
        Public Function GetBlockedTable(ByVal blockSerialNo As String) As DataTable
            Return GetTable("SELECT TH.THC_DESC, OT.OTC_DESC, TH.TH_CODE, OT.OT_CODE, BL.BLK_FROM, BL.BLK_TO, BL.BLC_BLOCKREMARKS " &
                            "FROM THEATRE_BLOCK BL " &
                            "JOIN THEATRE TH ON TH.TH_CODE = BL.BLC_THCODE " &
                            "JOIN THEATRE_TABLE OT ON OT.OT_THCODE = BL.BLC_THCODE AND OT.OT_CODE = BL.BLC_OTCODE " &
                            "WHERE BL.BLK_SLNO = @slno",
                            New SqliteParameter("@slno", blockSerialNo))
        End Function
#End Region

#Region " Block / Unblock"
        ''' <summary>
        ''' Mode "N" stores a new block; mode "E" releases block BkSlno when it is not released yet.
        ''' Returns True when a row was written, False when none was, and the database's message
        ''' when a statement fails.
        ''' </summary>
        Public Function BlockUnblockTable(ByVal dto As TheatreBlockDTO) As Object
            Try
                Using connection As New SqliteConnection(ConnectionString())
                    connection.Open()
                    Using command As SqliteCommand = connection.CreateCommand()
                        If dto.Mode = "N" Then
                            command.CommandText = "INSERT INTO THEATRE_BLOCK (BLC_THCODE, BLC_OTCODE, BLK_FROM, BLK_TO, BLC_BLOCKREMARKS, BLC_HOCODE, BLC_BLOCKUSER, BLK_BLOCKDATE) " &
                                                  "VALUES (@theatre, @table, @from, @to, @remarks, @hospital, @user, @now)"
                            command.Parameters.AddWithValue("@theatre", dto.ThCode)
                            command.Parameters.AddWithValue("@table", dto.TabCode)
                            command.Parameters.AddWithValue("@from", dto.BkFrom)
                            command.Parameters.AddWithValue("@to", dto.BkTo)
                            command.Parameters.AddWithValue("@remarks", dto.BkRemarks)
                            command.Parameters.AddWithValue("@hospital", dto.MultiHospitalCode)
                        Else
                            command.CommandText = "UPDATE THEATRE_BLOCK SET BLC_RELEASEREMARKS = @remarks, BLC_RELEASEUSER = @user, BLK_RELEASEDATE = @now " &
                                                  "WHERE BLK_SLNO = @slno AND BLK_RELEASEDATE IS NULL"
                            command.Parameters.AddWithValue("@remarks", dto.RelRemarks)
                            command.Parameters.AddWithValue("@slno", dto.BkSlno)
                        End If
                        command.Parameters.AddWithValue("@user", dto.UserCode)
                        command.Parameters.AddWithValue("@now", DateTime.Now)
                        Return command.ExecuteNonQuery() > 0
                    End Using
                End Using
            Catch ex As SqliteException
                Return ex.Message
            End Try
        End Function
#End Region

#Region " Private Methods"
        Private Function ConnectionString() As String
            Return ConfigurationManager.ConnectionStrings("TheatreDB").ConnectionString
        End Function

        Private Function GetTable(ByVal sql As String, ByVal ParamArray parameters() As SqliteParameter) As DataTable
            Dim table As New DataTable()
            Using connection As New SqliteConnection(ConnectionString())
                Using command As New SqliteCommand(sql, connection)
                    command.Parameters.AddRange(parameters)
                    Using adapter As New SqliteDataAdapter(command)
                        adapter.Fill(table)
                    End Using
                End Using
            End Using
            Return table
        End Function
#End Region

    End Class
End Namespace
