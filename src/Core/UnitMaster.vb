Namespace Global.RenleTro.Velvalin.Core
    ''' <summary>
    ''' One unit (a pallet of boards) as the production run records it.
    ''' </summary>
    Public Class UnitMaster
        ''' <summary>
        ''' Holds the run as a plain number, the same type as ProductionRunMaster.ProdRun.
        ''' </summary>
        Public Property ProdRun As Integer
        Public Property InboundUnit As String
        Public Property OutboundUnit As String
        ''' <summary>
        ''' UMCost and UnusedMaterialAmt are Decimal, so their sums and products stay exact in base
        ''' ten.
        ''' </summary>
        Public Property UMCost As Decimal
        Public Property CountedBy As String
        Public Property UnusedMaterialAmt As Decimal
        Public Property MaterialUM As String
        Public Property ItemCode As String
        Public Property Lengths As String
        Public Property OutputProcess As String
        Public Property Vendor As String
        Public Property PO_Nbr As String
        ''' <summary>
        ''' Until it is set, this holds Date's default, midnight of 1/1/0001, and each String
        ''' property holds Nothing rather than "".
        ''' </summary>
        Public Property TimeStamp As Date
    End Class
End Namespace
