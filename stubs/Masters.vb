' Stand-ins for the company's shared master libraries clsCommDB, clsTENPO, clsBUMON, clsBUNRI and
' clsDBNRI, which read Oracle master tables and can't be had.
Namespace clsCommDB
    Public Class mclsCommDB
        Public mstrMsg_1 As String

        Public Function FncGET_MSG(ByVal intFrom As Integer, ByVal intTo As Integer) As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace clsTENPO
    Public Class mclsTENPO
        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mstrTENPO_Name As String

        Public Function fncTENPO_Check() As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace clsBUMON
    Public Class mclsBUMON
        Public mintKaisya As Integer
        Public mintCd As Integer
        Public mstrBumon_Name As String

        Public Function fncBumon_Check() As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace clsBUNRI
    Public Class mclsBUNRI
        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mstrBUNRI_Name As String

        Public Function fncBUNRI_Check() As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace clsDBNRI
    Public Class mclsDBNRI
        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mstrDBNRI_Name As String

        Public Function fncDBNRI_Check() As Boolean
            Return False
        End Function
    End Class
End Namespace
