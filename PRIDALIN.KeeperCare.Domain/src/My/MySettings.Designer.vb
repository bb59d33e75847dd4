Option Strict On
Option Explicit On


Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' The connection strings come from the program's config, under the names
        ''' PRIDALIN.KeeperCare.Domain.My.MySettings.&lt;setting&gt; that the rest of the code reads.
        ''' Mono's settings provider does not look there for connection-string settings, so the
        ''' entry is read here first; the default value serves when the config has none.
        ''' </summary>
        Default Public Overrides Property Item(ByVal propertyName As String) As Object
            Get
                Dim entry = Global.System.Configuration.ConfigurationManager.ConnectionStrings(GetType(MySettings).FullName & "." & propertyName)
                If entry IsNot Nothing Then
                    Return entry.ConnectionString
                End If
                Return MyBase.Item(propertyName)
            End Get
            Set(ByVal value As Object)
                MyBase.Item(propertyName) = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,11433;Initial Catalog=PRIDALIN;User ID=sa;Password=KeeperCare1;Encrypt=False;Pooling=False")> _
        Public ReadOnly Property PRIDALINConnectionString() As String
            Get
                Return CType(Me("PRIDALINConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,11433;Initial Catalog=PRIDALIN;User ID=sa;Password=KeeperCare1;Encrypt=False;Pooling=False")> _
        Public ReadOnly Property PRIDALIN_S3ConnectionString() As String
            Get
                Return CType(Me("PRIDALIN_S3ConnectionString"), String)
            End Get
        End Property
    End Class
End Namespace
