Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>The hospital's settings: the number of decimals amounts show with.</summary>
    Public Class HospitalBLL

        ''' <summary>
        ''' The criteria are ignored. There is one DTO per hospital row, ordered by mh_code, and an
        ''' empty table gives an empty list.
        ''' </summary>
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim hospitals As New List(Of HospitalDto)
            For Each row As DataRow In GetTable("SELECT mhn_decimal FROM hospital ORDER BY mh_code").Rows
                hospitals.Add(New HospitalDto With {.HospitalDecimal = CInt(row("mhn_decimal"))})
            Next
            Return hospitals
        End Function

    End Class

End Namespace
