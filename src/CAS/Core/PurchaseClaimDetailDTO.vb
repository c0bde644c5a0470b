Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' One claim line. SavePurchaseClaim skips lines whose Removed is True and writes the rest in
    ''' list order, numbering them from 1. Saved is not read there.
    ''' </summary>
    Public Class PurchaseClaimDetailDTO
        Public Property ItemCode As String
        Public Property BatchNo As String
        Public Property Qty As Double
        Public Property PurClaimRetType As String
        Public Property Rate As Double
        Public Property PCNSTVAL As Double
        Public Property TaxPercent As Double
        Public Property TaxAmount As Double
        Public Property Amount As Double
        ''' <summary>
        ''' Stored per line as purclaimdet.su_code, apart from the header's SupplierCode.
        ''' </summary>
        Public Property DetSupplierCode As String
        Public Property DocType As String
        Public Property DocNo As String
        Public Property ItemSlno As String
        Public Property PurchaseType As String
        Public Property MrpType As String
        Public Property Mrp As Double
        Public Property PurchaseRate As Double
        Public Property Strip As Double
        Public Property Pack As Double
        Public Property TaxCode As String
        Public Property OriginalMrp As Double
        Public Property BarCode As String
        Public Property Qoh As Double
        Public Property Saved As Boolean
        Public Property Removed As Boolean
        ''' <summary>
        ''' ExpDate and DocDate are non-nullable Date, so an unset value is sent as Date.MinValue,
        ''' not as null.
        ''' </summary>
        Public Property ExpDate As Date
        Public Property DocDate As Date
    End Class

End Namespace
