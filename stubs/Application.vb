' Stand-in for MicroFour.StrataFrame.Application, part of a framework that can't be had here: only
' the members that the program calls.

Namespace MicroFour.StrataFrame.Application

    ''' <summary>
    ''' Starts the program: raises the start-up events once each, then runs the first form that
    ''' InitializingApplication adds as the main form.
    ''' </summary>
    Public NotInheritable Class StrataFrameApplication
        Public Shared Event ShowGateway(ByVal e As ShowGatewayEventArgs)
        Public Shared Event InitializingApplication(ByVal e As InitializingApplicationEventArgs)
        Public Shared Event SetDataSources()
        Public Shared Event UnhandledExceptionFound(ByVal e As UnhandledExceptionFoundEventArgs)
        Public Shared Event ShowLoginAndInitializeForm(ByVal e As ShowLoginAndInitFormEventArgs)

        ''' <summary>
        ''' Returns when the main form closes.
        ''' </summary>
        Public Shared Sub RunApplication()
            AddHandler System.Windows.Forms.Application.ThreadException, Sub(sender, e) RaiseEvent UnhandledExceptionFound(New UnhandledExceptionFoundEventArgs())

            ' The connections are set before any form is made.
            RaiseEvent SetDataSources()
            Dim init As New InitializingApplicationEventArgs()
            RaiseEvent InitializingApplication(init)
            RaiseEvent ShowGateway(New ShowGatewayEventArgs())
            RaiseEvent ShowLoginAndInitializeForm(New ShowLoginAndInitFormEventArgs())

            System.Windows.Forms.Application.Run(CType(Activator.CreateInstance(init.Forms(0)), Form))
        End Sub
    End Class

    Public Class ShowGatewayEventArgs
        Public Property ShowGatewayAfterMainFormClose As Boolean
    End Class

    Public Class InitializingApplicationEventArgs
        ''' <summary>The form types to open; the first is the main form.</summary>
        Public ReadOnly Property Forms As New List(Of Type)
    End Class

    Public Class ShowLoginAndInitFormEventArgs
    End Class

    Public Class UnhandledExceptionFoundEventArgs
    End Class

End Namespace
