Namespace Global.RenleTro.Velvalin.Core
    ''' <summary>
    ''' The production run that outbound units are recorded under.
    ''' </summary>
    Public Class ProductionRunMaster
        Public Property ProdRun As Integer
    End Class
End Namespace
