Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default]() As MySettings = CType(Synchronized(New MySettings()), MySettings)

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,1433;Initial Catalog=Northwind;User ID=sa;Password=Dados2Excel")> _
        Public ReadOnly Property SQLConnection() As String
            Get
                Return CType(Me("SQLConnection"), String)
            End Get
        End Property
    End Class
End Namespace
