' 代替: その他名称マスタクラス clsSNAME (外部ライブラリ) の最小の代替。
Imports Npgsql

Namespace clsSNAME
    Public Class mclsSNAME
        Inherits clsCommDB.mclsMasterBase

        Public Structure udtSNAME
            Public mintKAISYA As Integer
            Public mintMAIN As Integer
            Public mlngSUB As Long
            Public mdecVALUE1 As Decimal
        End Structure

        Public mudtSNAME(0) As udtSNAME

        'その他名称の取得（要素０のキーで読み、VALUE1 を返す）
        Public Function fncその他名_get() As Boolean
            Using cmd As New NpgsqlCommand("SELECT VALUE1 FROM SNAME WHERE KAISYA = @KAISYA AND MAIN = @MAIN AND SUB = @SUB", mcnnMate)
                cmd.Parameters.AddWithValue("KAISYA", mudtSNAME(0).mintKAISYA)
                cmd.Parameters.AddWithValue("MAIN", mudtSNAME(0).mintMAIN)
                cmd.Parameters.AddWithValue("SUB", mudtSNAME(0).mlngSUB)
                Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                    If Not rdr.Read() Then
                        Return False
                    End If
                    mudtSNAME(0).mdecVALUE1 = rdr.GetDecimal(0)
                End Using
            End Using
            Return True
        End Function
    End Class
End Namespace
