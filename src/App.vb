''' <summary>
''' The program's configuration: the settings in its App.config.
''' </summary>
Friend NotInheritable Class App
    Public Shared ReadOnly Property Configuration As My.MySettings
        Get
            Return My.Settings
        End Get
    End Property
End Class
