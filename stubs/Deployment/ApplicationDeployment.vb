' Stand-in for ClickOnce (System.Deployment.Application.ApplicationDeployment), which Mono lacks
' and which can't be had on Linux. A program started here was never deployed through ClickOnce, so
' IsNetworkDeployed is False and CurrentDeployment fails the way the real one does in that case.
Namespace System.Deployment.Application

    Public Class InvalidDeploymentException
        Inherits SystemException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public NotInheritable Class ApplicationDeployment

        Private ReadOnly mVersion As Version

        Private Sub New(ByVal version As Version)
            mVersion = version
        End Sub

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidDeploymentException("Application identity is not set.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version
            Get
                Return mVersion
            End Get
        End Property

    End Class

End Namespace
