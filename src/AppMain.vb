' Starts a StrataFrame application by attaching shared handlers to its lifecycle events and then
' calling RunApplication. The handlers register the SQL connection the application needs, add
' MainForm to the forms list, point message localization at the project resource file, and stop
' the gateway from returning after the main form closes. The login and unhandled-exception
' handlers are left empty.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms

Imports MicroFour.StrataFrame.Application
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Configuration
Imports MicroFour.StrataFrame.UI

Public NotInheritable Class AppMain
    <STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()

        ' Every handler is attached before RunApplication, since that call raises these events.
        AddHandler StrataFrameApplication.ShowGateway, AddressOf ShowGateway
        AddHandler StrataFrameApplication.InitializingApplication, AddressOf InitApplication
        AddHandler StrataFrameApplication.SetDataSources, AddressOf SetDataSources
        AddHandler StrataFrameApplication.UnhandledExceptionFound, AddressOf UnhandledExceptionFound
        AddHandler StrataFrameApplication.ShowLoginAndInitializeForm, AddressOf ShowLoginAndInitMainForm

        StrataFrameApplication.RunApplication()

        End
    End Sub

    Private Shared Sub SetDataSources()
        ConnectionManager.ApplicationKey = "DisableComboItemTest"
        ConnectionManager.ApplicationDefaultTitle = "DisableComboItemTest Connection"
        ConnectionManager.ApplicationDefaultDescription = "This application connection is used by DisableComboItemTest"
        ConnectionManager.AddRequiredDataSourceItem("", "SQL Connection", DataSourceTypeOptions.SQLConnection, "MyDatabase", "This connection is used by WindowsApplication1.")

        ' Called last, after the application key and required data source item above are set.
        ConnectionManager.SetConnections()
    End Sub

    Private Shared Sub ShowGateway(ByVal e As ShowGatewayEventArgs)
        ' False means the gateway is not shown again once the main form closes.
        e.ShowGatewayAfterMainFormClose = False
    End Sub

    Private Shared Sub ShowLoginAndInitMainForm(ByVal e As ShowLoginAndInitFormEventArgs)
    End Sub

    Private Shared Sub InitApplication(ByVal e As InitializingApplicationEventArgs)
        e.Forms.Add(GetType(MainForm))
        Localization.MessageKeyType = MicroFour.StrataFrame.Messaging.MessageKeyDataType.UseProjectResourceFile
        ' The language is looked up with the same key given to ConnectionManager.ApplicationKey.
        Localization.MessageLocaleID = Localization.GetActiveLanguage("DisableComboItemTest")
    End Sub

    Private Shared Sub UnhandledExceptionFound(ByVal e As UnhandledExceptionFoundEventArgs)
    End Sub
End Class
