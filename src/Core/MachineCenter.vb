Namespace Global.RenleTro.Velvalin.Core
    ''' <summary>
    ''' A machine center of the mill: its name, the item codes it makes and how it counts its output.
    ''' </summary>
    Public Class MachineCenter
        Public Property MachineCenter As String
        ''' <summary>Comma-separated; each entry is one item of the item-code drop-down.</summary>
        Public Property ItemCodes As String
        Public Property OutputQuantityUnit As String
        Public Property WidthRequired As Boolean
    End Class
End Namespace
