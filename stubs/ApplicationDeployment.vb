' Stand-in for System.Deployment's ApplicationDeployment (ClickOnce), which Mono lacks: the program here is never network-deployed.
Namespace Global.System.Deployment.Application
    ''' <summary>
    ''' Stub for ClickOnce deployment information that always reports a copy that was not
    ''' network-deployed.
    ''' </summary>
    Public Class ApplicationDeployment
        Public Shared ReadOnly Property IsNetworkDeployed() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment() As ApplicationDeployment
            Get
                Throw New InvalidOperationException("Application identity is not set.")
            End Get
        End Property

        Public ReadOnly Property IsFirstRun() As Boolean
            Get
                ' Fixed False, whereas the real property is True on the first run after a
                ' ClickOnce install or update.
                Return False
            End Get
        End Property

        Public ReadOnly Property CurrentVersion() As Version
            Get
                ' Returns the version of the assembly that holds this stub class, whereas the real
                ' property gives the version of the ClickOnce deployment.
                Return GetType(ApplicationDeployment).Assembly.GetName().Version
            End Get
        End Property
    End Class
End Namespace

Namespace Global.SelveRen.My
    Partial Friend Class MyApplication
        Public Shadows ReadOnly Property Deployment() As Global.System.Deployment.Application.ApplicationDeployment
            Get
                Return Global.System.Deployment.Application.ApplicationDeployment.CurrentDeployment
            End Get
        End Property
    End Class
End Namespace
