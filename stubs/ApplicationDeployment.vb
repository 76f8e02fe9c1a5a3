' Stand-in for System.Deployment (ClickOnce), which is not on Mono. WinScribe is never installed through
' ClickOnce here, so it is never network deployed, and CurrentDeployment fails as the real one does then.
Namespace System.Deployment.Application

    Public Class ApplicationDeployment

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("Application identity is not set.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version

    End Class

End Namespace
