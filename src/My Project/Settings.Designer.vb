Namespace My
    ''' <summary>
    ''' The program's settings, read from the applicationSettings section of its App.config
    ''' (GalriTecVelvalinUnitMaster.exe.config beside the program).
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property MachineID() As String
            Get
                Return CType(Me("MachineID"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("DOCK")>
        Public ReadOnly Property MachineCenter() As String
            Get
                Return CType(Me("MachineCenter"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("-,A,X")>
        Public ReadOnly Property ItemCodes() As String
            Get
                Return CType(Me("ItemCodes"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("BF")>
        Public ReadOnly Property OutputQuantityUnit() As String
            Get
                Return CType(Me("OutputQuantityUnit"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public ReadOnly Property WidthRequired() As Boolean
            Get
                Return CType(Me("WidthRequired"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property ProdRun() As Integer
            Get
                Return CType(Me("ProdRun"), Integer)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.GalriTec.Velvalin.UnitMaster.My.MySettings
            Get
                Return Global.GalriTec.Velvalin.UnitMaster.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
