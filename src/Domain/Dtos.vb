Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>A damage request's header and its items, as the page saves or approves it.</summary>
    Public Class CSSDDamageRequestDto
        ''' <summary>
        ''' Used only when approving, to choose the request; saving takes the next number instead.
        ''' </summary>
        Public Property DRC_SLNO As Integer
        Public Property DRC_DESCRIPTION As String
        Public Property OU_CODE As String
        Public Property DRD_DATE As DateTime
        Public Property DRN_AMOUNT As Double
        ''' <summary>
        ''' The Char flags default to 'N'c and are stored through ToString as "N" or "Y".
        ''' </summary>
        Public Property DRC_CANCEL As Char = "N"c
        Public Property US_CODE As String
        Public Property DRC_APPROVED As Char = "N"c
        Public Property DRC_MHCODE As String
        ''' <summary>
        ''' The list starts empty so items can be added at once; saving numbers them in the list's
        ''' order.
        ''' </summary>
        Public Property DamageRequestItem As New List(Of CSSDDamageRequestItemDto)
    End Class

    Public Class CSSDDamageRequestItemDto
        Public Property IT_CODE As String
        Public Property DRC_BATCHNO As String
        Public Property DRN_QTY As Double
        Public Property DRN_AMOUNT As Double
        Public Property DRC_CANCEL As Char = "N"c
        Public Property DRC_APPROVED As Char = "N"c
        Public Property DRC_REJECTED As Char = "N"c
        ''' <summary>
        ''' Only the approval's WHERE clause reads this value; saving takes the outlet from the
        ''' header.
        ''' </summary>
        Public Property OU_CODE As String
        Public Property DRD_APPREJDATE As DateTime
        Public Property DRC_APREJUSCODE As String
    End Class

    ''' <summary>Selects an outlet's damage requests for the history list; DMC_SLNO, when set, one of them.</summary>
    Public Class DamageDto
        Public Property OU_CODE As String
        ''' <summary>
        ''' Empty or Nothing asks for the whole list; any other value goes through CInt and so must
        ''' be numeric.
        ''' </summary>
        Public Property DMC_SLNO As String
        Public Property US_CODE As String
    End Class

    Public Class HospitalDto
        ''' <summary>
        ''' Filled from mhn_decimal.
        ''' </summary>
        Public Property HospitalDecimal As Integer
    End Class

    ''' <summary>
    ''' Has no members; Retrieve does not read it.
    ''' </summary>
    Public Class Criteria
    End Class

End Namespace
