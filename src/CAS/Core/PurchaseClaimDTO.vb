Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Header of one purchase claim. SavePurchaseClaim writes these fields to purclaimast, and
    ''' writes each detail not marked Removed to purclaimdet.
    ''' </summary>
    Public Class PurchaseClaimDTO
        Public Property SupplierCode As String
        Public Property CreditOrCash As String
        Public Property PurClaimDesc As String
        Public Property PurClaimTotalAmnt As Double
        Public Property StoreCode As String
        Public Property UserCode As String
        Public Property HoCode As String
        Public Property PurDocNo As String
        Public Property PurchaseClaimDetail As List(Of PurchaseClaimDetailDTO)
    End Class

End Namespace
