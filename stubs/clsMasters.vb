' 代替: マスタクラス群 (外部ライブラリ) の最小の代替。
' 店舗・仕入先・部門・メーカーは名称表を返す。その他は接続を持つのみ。
Namespace clsTENPO
    Public Class mclsTENPO
        Inherits clsCommDB.mclsMasterBase
        Public Sub New()
            mstrTable = "TENPO"
        End Sub
    End Class
End Namespace

Namespace clsSIIRE
    Public Class mclsSIIRE
        Inherits clsCommDB.mclsMasterBase
        Public Sub New()
            mstrTable = "SIIRE"
        End Sub
    End Class
End Namespace

Namespace clsBUMON
    Public Class mclsBUMON
        Inherits clsCommDB.mclsMasterBase
        Public Sub New()
            mstrTable = "BUMON"
        End Sub
    End Class
End Namespace

Namespace clsMAKER
    Public Class mclsMAKER
        Inherits clsCommDB.mclsMasterBase
        Public Sub New()
            mstrTable = "MAKER"
        End Sub
    End Class
End Namespace

Namespace clsDBNRI
    Public Class mclsDBNRI
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace

Namespace clsBUNRI
    Public Class mclsBUNRI
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace

Namespace clsCLASS
    Public Class mclsCLASS
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace

Namespace clsTANTO
    Public Class mclsTANTO
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace

Namespace clsREGMF
    Public Class mclsREGMF
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace

Namespace clsKMF
    Public Class mclsKMF
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace

Namespace clsSYSTM
    Public Class mclsSYSTM
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace

Namespace clsTOKNM
    Public Class mclsTOKNM
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace

Namespace clsBAINM
    Public Class mclsBAINM
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace

Namespace clsMIXMT
    Public Class mclsMIXMT
        Inherits clsCommDB.mclsMasterBase
    End Class
End Namespace
