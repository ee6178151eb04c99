' Stand-in for the application framework's start-up part: written from this program's callers only.
Namespace MicroFour.StrataFrame.Application

    Public NotInheritable Class StrataFrameApplication
        Public Delegate Sub InitializingApplicationEventHandler(ByVal e As InitializingApplicationEventArgs)
        Public Delegate Sub SetDataSourcesEventHandler()
        Public Delegate Sub ShowGatewayEventHandler(ByVal e As ShowGatewayEventArgs)
        Public Delegate Sub ShowLoginAndInitializeFormEventHandler(ByVal e As ShowLoginAndInitFormEventArgs)
        Public Delegate Sub UnhandledExceptionFoundEventHandler(ByVal e As UnhandledExceptionFoundEventArgs)

        Public Shared Event InitializingApplication As InitializingApplicationEventHandler
        Public Shared Event SetDataSources As SetDataSourcesEventHandler
        Public Shared Event ShowGateway As ShowGatewayEventHandler
        Public Shared Event ShowLoginAndInitializeForm As ShowLoginAndInitializeFormEventHandler
        Public Shared Event UnhandledExceptionFound As UnhandledExceptionFoundEventHandler

        ''' <summary>
        ''' Raises the start-up events in order, then runs the first form of e.Forms as the main form
        ''' until it closes. There is no gateway form to show afterwards.
        ''' </summary>
        Public Shared Sub RunApplication()
            Dim Init As New InitializingApplicationEventArgs()
            RaiseEvent InitializingApplication(Init)
            RaiseEvent SetDataSources()
            RaiseEvent ShowGateway(New ShowGatewayEventArgs())
            RaiseEvent ShowLoginAndInitializeForm(New ShowLoginAndInitFormEventArgs())
            Windows.Forms.Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
            AddHandler Windows.Forms.Application.ThreadException, _
                Sub(sender, e) RaiseEvent UnhandledExceptionFound(New UnhandledExceptionFoundEventArgs())
            Windows.Forms.Application.Run(CType(Activator.CreateInstance(Init.Forms(0)), Form))
        End Sub
    End Class

    Public Class InitializingApplicationEventArgs
        Inherits EventArgs
        Public ReadOnly Forms As New List(Of Type)
    End Class

    Public Class ShowGatewayEventArgs
        Inherits EventArgs
        Public Property ShowGatewayAfterMainFormClose As Boolean
    End Class

    Public Class ShowLoginAndInitFormEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' In this stub these args carry nothing, so a handler cannot see the thrown exception, unlike
    ''' StrataFrame's, which hand the handler the exception that went unhandled.
    ''' </summary>
    Public Class UnhandledExceptionFoundEventArgs
        Inherits EventArgs
    End Class

End Namespace
