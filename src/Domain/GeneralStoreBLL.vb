Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Store master data: outlets.</summary>
    Public Class GeneralStoreBLL

        Public Function GetOutlets(ByVal outletCode As String) As DataTable
            Return GetTable("SELECT ou_code, ouc_desc FROM outlet WHERE ou_code = @p0", outletCode)
        End Function

    End Class

End Namespace
