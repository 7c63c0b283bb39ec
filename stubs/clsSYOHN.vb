' 代替: 商品マスタクラス clsSYOHN (外部ライブラリ) の最小の代替。
Imports Npgsql

Namespace clsSYOHN
    Public Class mclsSYOHN
        Inherits clsCommDB.mclsMasterBase

        Public Structure udtSYOHN
            Public mintKAISYA As Integer
            Public mintTENPO As Integer
            Public mlngCD As Long
            Public mstrNM As String
            Public mintBUMON As Integer
            Public mintMAKER As Integer
        End Structure

        Public mudtSYOHN(0) As udtSYOHN
        Public mintSyohnTenpoLock As Integer

        '商品の取得（要素０のキーで読み、要素０に返す）
        Public Function fnc商品_get() As Boolean
            Dim intTENPO As Integer = 0
            '店舗ロック 1 のときは店舗別の商品、それ以外は全社共通（店舗 0）
            If mintSyohnTenpoLock = 1 Then
                intTENPO = mudtSYOHN(0).mintTENPO
            End If
            Using cmd As New NpgsqlCommand("SELECT NM, BUMON, MAKER FROM SYOHN WHERE KAISYA = @KAISYA AND TENPO = @TENPO AND CD = @CD", mcnnMate)
                cmd.Parameters.AddWithValue("KAISYA", mudtSYOHN(0).mintKAISYA)
                cmd.Parameters.AddWithValue("TENPO", intTENPO)
                cmd.Parameters.AddWithValue("CD", mudtSYOHN(0).mlngCD)
                Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                    If Not rdr.Read() Then
                        Return False
                    End If
                    mudtSYOHN(0).mstrNM = rdr.GetString(0)
                    mudtSYOHN(0).mintBUMON = rdr.GetInt32(1)
                    mudtSYOHN(0).mintMAKER = rdr.GetInt32(2)
                End Using
            End Using
            Return True
        End Function
    End Class
End Namespace
