Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.Application
Imports MicroFour.StrataFrame.Data
''' <summary>
''' Entry point that attaches handlers to the framework's start-up events, then passes control to
''' the framework until the application ends.
''' </summary>
Public NotInheritable Class AppMain
    'The main entry point for the application
    'Do not alter the method signature or remove the STAThread attribute
    <STAThread()> _
    Public Shared Sub Main()

        'Enable visual styles
        System.Windows.Forms.Application.EnableVisualStyles()
        'Hook up application events
        AddHandler StrataFrameApplication.ShowGateway, New StrataFrameApplication.ShowGatewayEventHandler(AddressOf ShowGateway)
        ' The order of these AddHandler lines does not matter; the framework, not this list,
        ' decides when each event is raised.
        AddHandler StrataFrameApplication.InitializingApplication, New StrataFrameApplication.InitializingApplicationEventHandler(AddressOf InitApplication)
        AddHandler StrataFrameApplication.SetDataSources, New StrataFrameApplication.SetDataSourcesEventHandler(AddressOf SetDataSources)
        AddHandler StrataFrameApplication.UnhandledExceptionFound, New StrataFrameApplication.UnhandledExceptionFoundEventHandler(AddressOf UnhandledExceptionFound)
        AddHandler StrataFrameApplication.ShowLoginAndInitializeForm, New StrataFrameApplication.ShowLoginAndInitializeFormEventHandler(AddressOf ShowLoginAndInitMainForm)

        ' Every handler must be attached before this call, because the events are raised while it
        ' runs; handlers added afterwards would miss them. The End that follows terminates the
        ' process once it returns.
        StrataFrameApplication.RunApplication()
        End
    End Sub

    ''' <summary>
    ''' Define the connections that will be required for this application.
    ''' This event is fired when the initialization is done in the Main retrieval,
    ''' before the gateway is show.
    ''' </summary>
    ''' <remarks>Sample code below shows adding a SQL Connection
    ''' </remarks>
    Private Shared Sub SetDataSources()
        'Set the application key
        ConnectionManager.ApplicationKey = "WindowsApplication1"
        'Set the default title
        ConnectionManager.ApplicationDefaultTitle = "WindowsApplication1 Connection"
        'Set the default description
        ConnectionManager.ApplicationDefaultDescription = "This application connection is used by WindowsApplication1"

        'Add a required connection.  This is required so a connection can be mapped
        'even if one may not exist yet.
        ConnectionManager.AddRequiredDataSourceItem("", "SQL Connection", DataSourceTypeOptions.SqlServer, "MyDatabase", "This connection is used by WindowsApplication1.")

        'Have the connection manager set the connections.
        ConnectionManager.SetConnections()
    End Sub

    ''' <summary>
    ''' Whether after the main form closes the gateway form is displayed.
    ''' </summary>
    ''' <param name="e">The event arguments</param>
    Private Shared Sub ShowGateway(ByVal e As ShowGatewayEventArgs)
        ' With False, closing the main form does not bring the gateway form back.
        e.ShowGatewayAfterMainFormClose = False
    End Sub

    ''' <summary>
    ''' This handler has an empty body, so this event adds no login step of its own.
    ''' </summary>
    Private Shared Sub ShowLoginAndInitMainForm(ByVal e As ShowLoginAndInitFormEventArgs)
    End Sub

    ''' <summary>
    ''' Add forms to this list to track them in the system tray.
    ''' Change Localization.MessageLocaleID to the localeid you
    ''' are using for your application.  All messages are translated to
    ''' this language.
    ''' </summary>
    ''' <param name="e">The event arguments</param>
    Private Shared Sub InitApplication(ByVal e As InitializingApplicationEventArgs)


        '* Keep forms types here that you want to manage from the system tray.
        e.Forms.Add(GetType(Form1))

        'Specify the language id for the multi-lingual message table.
        MicroFour.StrataFrame.UI.Localization.MessageLocaleID = 1029
    End Sub

    ''' <summary>
    ''' Handle the Unhandled exceptions
    ''' </summary>
    ''' <param name="e">The event arguments</param>
    Private Shared Sub UnhandledExceptionFound(ByVal e As UnhandledExceptionFoundEventArgs)
    End Sub

End Class
