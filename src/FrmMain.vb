Imports RenleTro.Velvalin.Core

''' <summary>
''' Main window: shows the configured machine center, one tile for each outbound unit and the
''' running total, and opens FrmOutboundCreate, which reads and writes the unit fields below.
''' </summary>
Public Class FrmMain
    Public mThickness As String = ""
    Public mSpecies As String = ""
    Public mGrade As String = ""
    Public mItemCode As String = ""
    Public mPly As String = ""
    Public mNumOfFill As String = ""
    Public mAvgLength As String = ""
    Public mPieces As String = ""
    Public mLF As String = ""
    Public mBF As String = ""
    Public mCap As String = ""
    Public mFill As String = ""
    Public mWidth As String = ""
    Public mVendor As String = ""
    Public mWorkCenter As String = ""
    Public mCountedBy As String = ""
    Public mLengths As String = ""
    Public mInput As String = ""

    ''' <summary>The next unit's label number; each added tile moves it on.</summary>
    Public CurrentLabelNum As Integer = 1

    Private mTotalInput As Double
    Private mMachineCenter As MachineCenter
    Private mProdRun As ProductionRunMaster

    Public Sub New()
        InitializeComponent()
        mMachineCenter = New MachineCenter With {
            .MachineCenter = App.Configuration.MachineCenter,
            .ItemCodes = App.Configuration.ItemCodes,
            .OutputQuantityUnit = App.Configuration.OutputQuantityUnit,
            .WidthRequired = App.Configuration.WidthRequired
        }
        mProdRun = New ProductionRunMaster With {.ProdRun = App.Configuration.ProdRun}
        lblMachineCenter.Text = mMachineCenter.MachineCenter
    End Sub

    ''' <summary>The footage of all units added so far, as the window shows it.</summary>
    Public Property TotalInput As Double
        Get
            Return mTotalInput
        End Get
        Set(value As Double)
            mTotalInput = value
            lblTotal.Text = value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Adds one tile that shows the caption and keeps the unit's label in its Tag.
    ''' </summary>
    Public Sub AddOutboundTile(ByVal caption As String, ByVal label As VelvalinLabel, ByVal flag As Boolean)
        flpTiles.Controls.Add(New Label With {
            .Text = caption,
            .Tag = label,
            .Font = lblTotal.Font,
            .BorderStyle = BorderStyle.FixedSingle,
            .TextAlign = ContentAlignment.MiddleCenter,
            .Size = New Size(180, 90)
        })
        CurrentLabelNum += 1
    End Sub

    Private Sub btnNewOutbound_Click(sender As Object, e As EventArgs) Handles btnNewOutbound.Click
        Using frmCreate As New FrmOutboundCreate(Me, mMachineCenter, mProdRun)
            frmCreate.ShowDialog(Me)
        End Using
    End Sub
End Class
