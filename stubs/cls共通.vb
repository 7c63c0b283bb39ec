' 代替: 共通部品 cls共通・frmMASTER_GET・集計画面 (外部ライブラリ) の最小の代替。
' MT0313 は作成し、接続とログ設定を渡すのみ。
Imports Npgsql

Namespace cls共通
    Public Class mFrmPassWord
    End Class

    Public Class mCls日付管理
    End Class
End Namespace

Namespace frmMASTER_GET
    Public Class mfrmMASTER_GET
        Public mcnnMate As NpgsqlConnection
        Public mobjCmn As New clsCommDB.mclsCommDB
    End Class
End Namespace

Namespace Frmモニター明細
    Public Class mFrmモニター明細
        Public gcnnMate As NpgsqlConnection

        Public Structure 基本項目
            Public lngFrom As Long
            Public lngTo As Long
        End Structure

        Public Structure 取得項目
            Public mstrName As String
        End Structure
    End Class
End Namespace

Namespace Frm集計合計
    Public Class mFrm集計合計
        Public gcnnMate As NpgsqlConnection

        Public Structure 基本項目
            Public lngFrom As Long
        End Structure

        Public Structure 明細項目
            Public mstrName As String
        End Structure

        Public Structure 取得項目
            Public mstrName As String
        End Structure

        Public Structure ソート項目
            Public mstrName As String
        End Structure
    End Class
End Namespace

Namespace Frm集計明細
    Public Class mFrm集計明細
        Public gcnnMate As NpgsqlConnection

        Public Structure 基本項目
            Public lngFrom As Long
        End Structure

        Public Structure 明細項目
            Public mstrName As String
        End Structure

        Public Structure 取得項目
            Public mstrName As String
        End Structure

        Public Structure ソート項目
            Public mstrName As String
        End Structure
    End Class
End Namespace

Namespace Frm特別集計
    Public Class mFrm特別集計
        Public gcnnMate As NpgsqlConnection
    End Class
End Namespace
