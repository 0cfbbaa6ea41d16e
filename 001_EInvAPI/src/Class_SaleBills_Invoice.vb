''' <summary>
''' Plain data holders with public fields and no methods or checks, shaped as one document object
''' plus grouped detail records. SaleBills creates one instance of each detail group with New, so a
''' caller can assign into, say, SellerDtls.Gstin without a null check. ItemList starts as an empty
''' list that the caller fills with clsItemList entries. Nothing here computes totals, so item
''' amounts and the ValDtls sums agree only if the caller sets them that way. Unset strings stay
''' Nothing, and unset Integer or Decimal fields read as 0, which cannot be told apart from a real
''' zero.
''' </summary>
Public Class SaleBills
    Public version As String
    Public TranDtls As New clsTransDtls
    Public DocDtls As New clsDocDtls
    Public SellerDtls As New clsSellerDtls
    Public BuyerDtls As New clsBuyerDtls
    Public DispDtls As New clsDispDtls
    Public ShipDtls As New clsShipDtls
    Public ValDtls As New clsValDtls
    Public ExpDtls As New clsExpDtls
    Public EwbDtls As New clsEwbDtls

    Public ItemList As New List(Of clsItemList)
End Class
Public Class clsTransDtls
    ''' <summary>
    ''' In VB.NET the single As String applies to every name in the list, so all five fields are
    ''' strings.
    ''' </summary>
    Public TaxSch, SupTyp, IgstOnIntra, RegRev, EcmGstin As String
End Class
Public Class clsDocDtls
    Public Typ As String
    Public No As String
    ''' <summary>
    ''' Dates are held as strings; no format is checked or parsed here.
    ''' </summary>
    Public Dt As String
End Class
Public Class clsSellerDtls
    Public Gstin As String
    Public LglNm As String
    Public TrdNm, Addr1, Addr2, Loc As String
    ''' <summary>
    ''' Being an Integer, a code with leading zeros loses them, and an unset code reads as 0.
    ''' </summary>
    Public Pin As Integer
    Public Stcd, Ph, Em As String
End Class
Public Class clsBuyerDtls
    Public Gstin As String
    Public LglNm As String
    Public TrdNm, Addr1, Addr2, Loc As String
    Public Pin As Integer
    Public Pos, Stcd, Ph, Em As String
End Class
Public Class clsDispDtls
    Public Nm, Addr1, Addr2, Loc As String
    Public Pin As Integer
    Public Stcd As String
End Class
Public Class clsShipDtls
    Public Gstin As String
    Public LglNm As String
    Public TrdNm, Pos, Addr1, Addr2, Loc As String
    Public Pin As Integer
    Public Stcd As String
End Class
Public Class clsValDtls
    Public AssVal, IgstVal, SgstVal, CgstVal, CesVal As Decimal
    Public StCesVal, Discount, OthChrg As Decimal
    ''' <summary>
    ''' TotInvVal is not computed from the other fields here; the caller must set it.
    ''' </summary>
    Public RndOffAmt, TotInvVal As Decimal
End Class


Public Class clsExpDtls
    Public ShipBNo As String
    Public ShipBDt As String
    Public Port As String
    Public RefClm As String
    Public ForCur As String
    Public CntCode As String
    Public ExpDuty As Decimal
End Class
Public Class clsEwbDtls
    Public Transid As String
    Public TransName As String
    Public TransMode As String
    Public Distance As Integer
    Public TransDocNo As String
    Public TransDocDt As String
    Public VehNo As String
    Public VehType As String
End Class

Public Class clsPayDtls
    Public Nm As String
    Public AccDet As String
    Public Mode As String
    Public FinInsBr As String
    Public PayTerm As String
    Public PayInstr As String
    Public CrTrn As String
    Public DirDr As String
    Public CrDay As Integer
    Public PaiAmt As Decimal
    Public PaymtDue As Decimal
End Class

Public Class clsRefDtls

    ''' <summary>
    ''' These nested types are declared only as types: clsRefDtls holds no fields of them, so an
    ''' instance is created as clsRefDtls.clsPrecDocDtls and so on, apart from any clsRefDtls
    ''' object.
    ''' </summary>
    Public Class clsDocPerdDtls
        Public InvStDt As String
        Public InvEndDt As String
    End Class
    Public Class clsPrecDocDtls
        Public InvNo As String
        Public InvDt As String
        Public OthRefNo As String
    End Class
    Public Class clsContrDocDtls
        Public RecAdvRefr As String
        Public RecAdvDt As String
        Public TendRefr As String
        Public ContrRefr As String
        Public ExtRefr As String
        Public ProjRefr As String
        Public PORefr As String
        Public PORefDt As String
    End Class
    Public InvRm As String

End Class
Public Class clsAddlDocDtls
    Public Url As String
    Public Docs As String
    Public Info As String
End Class

Public Class clsItemList
    Public SlNo As String
    Public PrdDesc As String
    Public IsServc As String
    Public HsnCd As String
    Public Barcde As String
    Public Qty As Decimal
    Public FreeQty As Decimal
    Public Unit As String
    Public UnitPrice As Decimal
    Public TotAmt As Decimal
    Public Discount As Decimal
    Public PreTaxVal As Decimal
    Public AssAmt As Decimal
    Public GstRt As Decimal
    Public IgstAmt As Decimal
    Public CgstAmt As Decimal
    Public SgstAmt As Decimal
    Public CesRt As Decimal
    Public CesAmt As Decimal
    Public CesNonAdvlAmt As Decimal
    Public StateCesRt As Decimal
    Public StateCesAmt As Decimal
    Public StateCesNonAdvlAmt As Decimal
    Public OthChrg As Decimal
    Public TotItemVal As Decimal
    ''' <summary>
    ''' Unlike the groups in SaleBills, this field has no New, so it is Nothing until a caller
    ''' assigns a clsBchDtls; code reading its members must check for that first.
    ''' </summary>
    Public BchDtls As clsBchDtls
    Public Class clsBchDtls
        Public Nm As String
        Public ExpDt As String
        Public WrDt As String
    End Class
    ''' <summary>
    ''' Reached as clsItemList.clsAttribDtls; clsItemList declares no field of this type.
    ''' </summary>
    Public Class clsAttribDtls
        Public Nm As String
        Public Val As String
    End Class
End Class
