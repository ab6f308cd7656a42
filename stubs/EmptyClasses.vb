' Stand-ins for the company's shared libraries that MT2107 only creates when it loads:
' clsREGMF, clsSYSTM, clsTANTO, clsSIIRE, clsMAKER, clsSYOHN, clsKMF, clsCLASS, clsEIGYO,
' cls共通, frmMASTER_GET and cntFkeyPanel. The real ones can't be had; nothing here calls a member
' of them, so each is an empty class (not a Form or Control, so that no display is needed).
Namespace clsREGMF
    Public Class mclsREGMF
    End Class
End Namespace

Namespace clsSYSTM
    Public Class mclsSYSTM
    End Class
End Namespace

Namespace clsTANTO
    Public Class mclsTANTO
    End Class
End Namespace

Namespace clsSIIRE
    Public Class mclsSIIRE
    End Class
End Namespace

Namespace clsMAKER
    Public Class mclsMAKER
    End Class
End Namespace

Namespace clsSYOHN
    Public Class mclsSYOHN
    End Class
End Namespace

Namespace clsKMF
    Public Class mclsKMF
    End Class
End Namespace

Namespace clsCLASS
    Public Class mclsCLASS
    End Class
End Namespace

Namespace clsEIGYO
    Public Class mclsEIGYO
    End Class
End Namespace

Namespace cls共通
    Public Class mCls日付管理
    End Class

    Public Class mFrmPassWord
    End Class
End Namespace

Namespace frmMASTER_GET
    Public Class mfrmMASTER_GET
    End Class
End Namespace

Namespace cntFkeyPanel
    Public Class cntFkeyPanel
    End Class
End Namespace
