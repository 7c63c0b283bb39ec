' 代替: 共通ＤＢクラス clsCommDB (外部ライブラリ) の最小の代替。
' 設定ファイルの読み書き、PostgreSQL への接続 (Npgsql)、DB 日付の取得のみ。
Imports System.IO
Imports System.Xml.Serialization
Imports Npgsql

Namespace clsCommDB

    Public Class mclsCommDB
        Public Const mcstrXmlFile As String = "初期設定.xml"

        Public mstrPATH As String
        Public mcnnMate As NpgsqlConnection
        Public mstrLOG_Path As String
        Public mstrMs_Log As String
        Public mintSYSDATE As Integer
        Public mintSYSDATE_Time As Integer
        Public mintPrintSEQ_999 As Integer
        Public Xml初期設定 As New cls初期設定

        '共通開始（設定ファイルの読込）
        Public Function pfc共通開始() As Boolean
            Try
                Using objStream As New FileStream(Path.Combine(mstrPATH, mcstrXmlFile), FileMode.Open, FileAccess.Read)
                    Xml初期設定 = New XmlSerializer(GetType(cls初期設定)).Deserialize(objStream)
                End Using
            Catch ex As Exception
                Return False
            End Try
            mstrLOG_Path = Xml初期設定.XmlLOG_PATH
            mstrMs_Log = Xml初期設定.XmlLOG
            Return True
        End Function

        'ＤＢ接続
        Public Function pfcDBOpen() As Boolean
            Try
                mcnnMate = New NpgsqlConnection(Xml初期設定.Xmlオラクル)
                mcnnMate.Open()
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        'ＤＢ日付・時刻の取得
        Public Sub pfcGetSysdate()
            Using cmd As New NpgsqlCommand("SELECT to_char(now(), 'YYYYMMDD'), to_char(now(), 'HH24MISS')", mcnnMate)
                Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                    rdr.Read()
                    mintSYSDATE = CInt(rdr.GetString(0))
                    mintSYSDATE_Time = CInt(rdr.GetString(1))
                End Using
            End Using
        End Sub

        '共通終了（設定ファイルの書込）
        Public Sub psb共通終了()
            Using objStream As New FileStream(Path.Combine(mstrPATH, mcstrXmlFile), FileMode.Create, FileAccess.Write)
                Call New XmlSerializer(GetType(cls初期設定)).Serialize(objStream, Xml初期設定)
            End Using
        End Sub
    End Class

    '設定ファイルの項目（要素１つに項目１つ）
    <XmlRoot("初期設定")>
    Public Class cls初期設定
        Public Xml会社 As String
        Public Xml店舗 As String
        Public Xml名称 As String
        Public Xml端末 As String
        Public Xml端末名称 As String
        Public Xml担当者 As String
        Public Xml複数起動 As String
        Public Xmlオラクル As String
        Public XmlCSV_READ_PATH As String
        Public XmlCSV_READ_PATHLast As String
        Public XmlCSV_READ_Last As String
        Public XmlCSV_WRITE_PATH As String
        Public XmlCSV_WRITE_PATHLast As String
        Public XmlCSV_WRITE_Last As String
        Public XmlEXCEL_PATH As String
        Public XmlPDF_PATH As String
        Public XmlLOG_PATH As String
        Public XmlLOG As String
        Public Xml端末Level As String
        Public Xml担当Level As String
        Public XmlメンテMode As String
        Public Xml実行チェック As String
        Public XmlSuperPassWord As String
        Public XmlPrintNo As String
        Public Xml検索 As String
        Public Xml処理店舗 As String
        Public Xmlプリンター As String
        Public Xml下代表示 As String
        Public XmlTotalPage As String
    End Class

    'マスタクラス共通の基底（接続と名称表の取得）
    Public Class mclsMasterBase
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As New mclsCommDB
        Protected mstrTable As String

        '会社の名称表（CD, NM、主キー CD）
        Public Function fnc名称表_get(ByVal intKAISYA As Integer) As DataTable
            Dim dtbRtn As New DataTable
            Using cmd As New NpgsqlCommand("SELECT CD, NM FROM " & mstrTable & " WHERE KAISYA = @KAISYA ORDER BY CD", mcnnMate)
                cmd.Parameters.AddWithValue("KAISYA", intKAISYA)
                Using adp As New NpgsqlDataAdapter(cmd)
                    adp.Fill(dtbRtn)
                End Using
            End Using
            dtbRtn.Columns(0).ColumnName = "CD"
            dtbRtn.Columns(1).ColumnName = "NM"
            dtbRtn.PrimaryKey = New DataColumn() {dtbRtn.Columns("CD")}
            Return dtbRtn
        End Function
    End Class

End Namespace
