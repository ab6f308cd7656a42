' Stand-ins for the company's shared master libraries clsCommDB, clsTENPO, clsBUMON, clsBUNRI and
' clsDBNRI, which read Oracle master tables and can't be had. Here each table is a UTF-8 file in
' the current folder, a row per entry: TENPO.csv, BUMON.csv, BUNRI.csv, DBNRI.csv as
' 会社,コード,名称 and MSG.csv as 番号,メッセージ. A missing file is an empty table.
Friend Module MasterFile
    ' The rest of the first row of strFile whose leading columns are strKeys; Nothing when none is.
    Friend Function Find(ByVal strFile As String, ByVal ParamArray strKeys() As String) As String
        If Not IO.File.Exists(strFile) Then Return Nothing
        For Each strLine As String In IO.File.ReadAllLines(strFile, Text.Encoding.UTF8)
            Dim strCols() As String = strLine.Split(New Char() {","c}, strKeys.Length + 1)
            If strCols.Length > strKeys.Length AndAlso
               strCols.Take(strKeys.Length).Select(Function(s) s.Trim()).SequenceEqual(strKeys) Then
                Return strCols(strKeys.Length)
            End If
        Next
        Return Nothing
    End Function
End Module

Namespace clsCommDB
    Public Class mclsCommDB
        Public mstrMsg_1 As String

        ' Reads message intFrom into mstrMsg_1.
        Public Function FncGET_MSG(ByVal intFrom As Integer, ByVal intTo As Integer) As Boolean
            mstrMsg_1 = Find("MSG.csv", CStr(intFrom))
            Return mstrMsg_1 IsNot Nothing
        End Function
    End Class
End Namespace

Namespace clsTENPO
    Public Class mclsTENPO
        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mstrTENPO_Name As String

        Public Function fncTENPO_Check() As Boolean
            mstrTENPO_Name = Find("TENPO.csv", CStr(mintKAISYA), CStr(mintCD))
            Return mstrTENPO_Name IsNot Nothing
        End Function
    End Class
End Namespace

Namespace clsBUMON
    Public Class mclsBUMON
        Public mintKaisya As Integer
        Public mintCd As Integer
        Public mstrBumon_Name As String

        Public Function fncBumon_Check() As Boolean
            mstrBumon_Name = Find("BUMON.csv", CStr(mintKaisya), CStr(mintCd))
            Return mstrBumon_Name IsNot Nothing
        End Function
    End Class
End Namespace

Namespace clsBUNRI
    Public Class mclsBUNRI
        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mstrBUNRI_Name As String

        Public Function fncBUNRI_Check() As Boolean
            mstrBUNRI_Name = Find("BUNRI.csv", CStr(mintKAISYA), CStr(mintCD))
            Return mstrBUNRI_Name IsNot Nothing
        End Function
    End Class
End Namespace

Namespace clsDBNRI
    Public Class mclsDBNRI
        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mstrDBNRI_Name As String

        Public Function fncDBNRI_Check() As Boolean
            mstrDBNRI_Name = Find("DBNRI.csv", CStr(mintKAISYA), CStr(mintCD))
            Return mstrDBNRI_Name IsNot Nothing
        End Function
    End Class
End Namespace
