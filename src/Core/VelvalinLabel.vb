Namespace Global.RenleTro.Velvalin.Core
    ''' <summary>
    ''' What the label of one outbound unit shows.
    ''' </summary>
    Public Class VelvalinLabel
        ''' <summary>
        ''' Every field is text, figures included, so the label shows the strings exactly as stored.
        ''' In the test, a save on DOCK stores "STACKER" here.
        ''' </summary>
        Public Property Direction As String
        ''' <summary>
        ''' Holds FrmMain.CurrentLabelNum as text, "1" for the first save and "2" for the next.
        ''' </summary>
        Public Property LabelNum As String
        Public Property MachineCenter As String
        Public Property MachineID As String
        Public Property Type As String
        ''' <summary>
        ''' LF, BF and PC hold finished text, and PC is "" on STACKER units saved without a piece
        ''' count.
        ''' </summary>
        Public Property LF As String
        Public Property BF As String
        Public Property PC As String
        ''' <summary>
        ''' Holds the ply with its word, for example "24 PLY" from row 204=24.
        ''' </summary>
        Public Property Ply As String
        Public Property Cap As String
        Public Property Fill As String
        Public Property NumOfFill As String
        Public Property Width As String
        Public Property Grade As String
        Public Property Thickness As String
        Public Property Species As String
        Public Property Lengths As String
        Public Property Vendor As String
        Public Property WorkCenter As String
        Public Property CountedBy As String
        ''' <summary>
        ''' Holds the day as MM/dd/yy text.
        ''' </summary>
        Public Property DateField As String
        ''' <summary>
        ''' Holds thickness by width, for example "2x6".
        ''' </summary>
        Public Property ProductSize As String
        Public Property ItemCode As String
    End Class
End Namespace
