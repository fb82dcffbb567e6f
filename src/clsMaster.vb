''' <summary>Staff master (TANTO).</summary>
Public Class clsTanto
    Public mcnnMate As NpgsqlConnection
    Public mobjcommDB As clsCommDB
    Public mintKAISYA As Integer
    Public mlngCD As Long
    Public mstrTANTO_Name As String
    Public mintPassWord As Integer
    Public mintLevel As Integer

    ''' <summary>True when staff mlngCD of company mintKAISYA exists; fills name, password and level.</summary>
    Public Function fncTANTO_Check() As Boolean
        Using cmd As New NpgsqlCommand("SELECT NM, PASSWORD, TLEVEL FROM TANTO WHERE KAISYA = @KAISYA AND CD = @CD", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mintKAISYA)
            cmd.Parameters.AddWithValue("CD", mlngCD)
            Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                If Not rdr.Read() Then
                    Return False
                End If
                mstrTANTO_Name = rdr("NM").ToString
                mintPassWord = CInt(rdr("PASSWORD"))
                mintLevel = CInt(rdr("TLEVEL"))
            End Using
        End Using
        Return True
    End Function
End Class

''' <summary>Brand master (MAKER).</summary>
Public Class clsMaker
    Public mcnnMate As NpgsqlConnection
    Public mobjcommDB As clsCommDB
    Public mintKaisya As Integer

    ''' <summary>Fills dt (columns CD, NM) with the brands of company mintKaisya.</summary>
    Public Function fncSQL_DataTable_Index_Get(ByVal dt As DataTable) As Boolean
        Using cmd As New NpgsqlCommand("SELECT CD, NM FROM MAKER WHERE KAISYA = @KAISYA ORDER BY CD", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mintKaisya)
            Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    dt.Rows.Add(rdr.GetInt32(0), rdr.GetString(1))
                End While
            End Using
        End Using
        Return True
    End Function
End Class

''' <summary>Item master queries (SYOHN, HINBAN).</summary>
Public Class clsHinban
    Public mcnnMate As NpgsqlConnection
    Public mobjcommDB As clsCommDB

    ''' <summary>Fills dt with the rows of strSql; False when the query fails.</summary>
    Public Function fncSQL_DataTable(ByVal strSql As String, ByVal dt As DataTable) As Boolean
        Try
            Using adp As New NpgsqlDataAdapter(strSql, mcnnMate)
                adp.Fill(dt)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class

''' <summary>Other names master (SNAME): a name and a value per company, main and sub number.</summary>
Public Class clsSname
    Public mcnnMate As NpgsqlConnection
    Public mobjcommDB As clsCommDB

    Public Structure SNAME
        Public mintKAISYA As Integer
        Public mintMAIN As Integer
        Public mlngSUB As Long
        Public mdecVALUE1 As Decimal
    End Structure
    Public mudtSNAME(0) As SNAME

    ''' <summary>True when the row of mudtSNAME(0)'s keys exists; fills its value.</summary>
    Public Function fncその他名_get() As Boolean
        Using cmd As New NpgsqlCommand("SELECT VALUE1 FROM SNAME WHERE KAISYA = @KAISYA AND MAIN = @MAIN AND SUB = @SUB", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mudtSNAME(0).mintKAISYA)
            cmd.Parameters.AddWithValue("MAIN", mudtSNAME(0).mintMAIN)
            cmd.Parameters.AddWithValue("SUB", mudtSNAME(0).mlngSUB)
            Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                If Not rdr.Read() Then
                    Return False
                End If
                mudtSNAME(0).mdecVALUE1 = CDec(rdr("VALUE1"))
            End Using
        End Using
        Return True
    End Function
End Class
