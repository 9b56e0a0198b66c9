Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' A purchase return's header, as the page fills it for SavePurchaseReturn.
    ''' </summary>
    Public Class PurchaseReturnDTO
        Public MastSuCode As String
        Public BillNo As String
        Public Narration As String
        Public PrnAmount As Double
        Public PrnTax As Double
        Public StCode As String
        Public UserCode As String
        Public MultiHospitalCode As String
        Public Prno As String
        Public Prc_Type As String
        ''' <summary>
        ''' Date.MinValue means no bill date and is stored as NULL.
        ''' </summary>
        Public BillDate As Date
        ''' <summary>
        ''' Blank or whitespace text is stored as NULL.
        ''' </summary>
        Public PucSlno As String
        ''' <summary>
        ''' Stored as Y or N in prc_igstbill; on Y, readers get the IGST amount in the prn_cgstamt
        ''' column.
        ''' </summary>
        Public InterStateGST As Boolean
        Public IGSTAMT As Double
        Public CGSTAMT As Double
        Public SGSTAMT As Double
        Public RegisteredSupplier As String
        ''' <summary>
        ''' Must not be Nothing when saved; lines with Removed set are skipped.
        ''' </summary>
        Public PurchaseRetDetl As List(Of PurchaseReturnDetlDTO)
    End Class

    ''' <summary>
    ''' One line of a purchase return.
    ''' </summary>
    Public Class PurchaseReturnDetlDTO
        Public ItCode As String
        Public Batchno As String
        ''' <summary>
        ''' Qty plus FreeQty is what a saved line takes out of the batch's stock.
        ''' </summary>
        Public Qty As Double
        Public FreeQty As Double
        Public PRate As Double
        Public PRNSTVAL As Double
        Public TaxPer As Double
        Public TaxAmt As Double
        Public Amount As Double
        Public SuCode As String
        Public DocType As String
        Public DocNo As String
        Public ItcSlno As String
        Public PurType As String
        Public MrpType As String
        Public Mrp As Double
        Public ActMrp As Double
        Public StripQty As Double
        Public PackQty As Double
        Public TaxCode As String
        Public OriginalMrp As Double
        Public Barcode As String
        Public Qoh As Double
        Public Stockable As String
        Public BatchRqd As String
        Public Saved As Boolean
        Public Removed As Boolean
        Public TaxSalPer As String
        ''' <summary>
        ''' Goes to prc_rettype; RtnTypeName shows D as Damage, E as Expiry and anything else as
        ''' Others.
        ''' </summary>
        Public RtnType As String
        ''' <summary>
        ''' ExpDate and DocDate of Date.MinValue are stored as NULL.
        ''' </summary>
        Public ExpDate As Date
        Public DocDate As Date
        Public Cper As Double
        Public Sper As Double
        Public Iper As Double
        Public Cratio As Double
        Public Sratio As Double
        Public Camt As Double
        Public Samt As Double
        Public Iamt As Double
    End Class

End Namespace
