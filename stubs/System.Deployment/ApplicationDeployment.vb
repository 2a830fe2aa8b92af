' Stand-in for System.Deployment's ClickOnce ApplicationDeployment (Mono's System.Deployment is
' empty), written from the console's callers (ApplicationUpdates): this copy is never a ClickOnce
' install, so it is not network deployed and has no current deployment to update.
Imports System.ComponentModel

Namespace System.Deployment.Application

    Public Delegate Sub CheckForUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As CheckForUpdateCompletedEventArgs)
    Public Delegate Sub DeploymentProgressChangedEventHandler(ByVal sender As Object, ByVal e As DeploymentProgressChangedEventArgs)

    Public Class ApplicationDeployment

        Public Event CheckForUpdateCompleted As CheckForUpdateCompletedEventHandler
        Public Event UpdateProgressChanged As DeploymentProgressChangedEventHandler
        Public Event UpdateCompleted As AsyncCompletedEventHandler

        Private Sub New()
        End Sub

        ''' <summary>False: nothing here installs the program through ClickOnce.</summary>
        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Only a network-deployed copy has one, so asking here is an error.</summary>
        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("The application is not network deployed.")
            End Get
        End Property

        ' No instance exists (CurrentDeployment has none to give), so these are never reached.
        Public Sub CheckForUpdateAsync()
        End Sub

        Public Sub UpdateAsync()
        End Sub

    End Class

    Public Class CheckForUpdateCompletedEventArgs
        Inherits AsyncCompletedEventArgs

        Public ReadOnly Property UpdateAvailable As Boolean
        Public ReadOnly Property UpdateSizeBytes As Long
        Public ReadOnly Property IsUpdateRequired As Boolean

        Friend Sub New(ByVal [error] As Exception, ByVal cancelled As Boolean, ByVal updateAvailable As Boolean, ByVal updateSizeBytes As Long, ByVal isUpdateRequired As Boolean)
            MyBase.New([error], cancelled, Nothing)
            Me.UpdateAvailable = updateAvailable
            Me.UpdateSizeBytes = updateSizeBytes
            Me.IsUpdateRequired = isUpdateRequired
        End Sub
    End Class

    Public Class DeploymentProgressChangedEventArgs
        Inherits ProgressChangedEventArgs

        Public ReadOnly Property BytesCompleted As Long
        Public ReadOnly Property BytesTotal As Long

        Friend Sub New(ByVal progressPercentage As Integer, ByVal bytesCompleted As Long, ByVal bytesTotal As Long)
            MyBase.New(progressPercentage, Nothing)
            Me.BytesCompleted = bytesCompleted
            Me.BytesTotal = bytesTotal
        End Sub
    End Class

End Namespace
