' The My.Settings property that Visual Studio generates beside MySettings (missing from MySettings.Designer.vb).
Namespace My
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.DBConnectorMsSQL.My.MySettings
            Get
                Return Global.DBConnectorMsSQL.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
