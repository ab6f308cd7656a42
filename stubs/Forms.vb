' Stand-ins for the company's shared forms Frm集計明細 and Frmプリント範囲, which can't be had.
' MT2107 creates them and declares arrays of their structures; it uses no member of either, so
' each is a plain class, and each structure holds only the one field that Visual Basic requires.
Namespace Frm集計明細
    Public Class mFrm集計明細
        Public Structure 基本項目
            Private mobjValue As Object
        End Structure

        Public Structure 明細項目
            Private mobjValue As Object
        End Structure

        Public Structure 取得項目
            Private mobjValue As Object
        End Structure

        Public Structure ソート項目
            Private mobjValue As Object
        End Structure
    End Class
End Namespace

Namespace Frmプリント範囲
    Public Class mFrmプリント範囲
        Public Structure Command項目
            Private mobjValue As Object
        End Structure

        Public Structure チェックボックス項目
            Private mobjValue As Object
        End Structure

        Public Structure 項目
            Private mobjValue As Object
        End Structure
    End Class
End Namespace
