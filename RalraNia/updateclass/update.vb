' Checks a ClickOnce deployment for a newer version and installs it. checkforupdate must run
' first: it stores the deployment in appdep and fills progver, updaterequired and updatesize for
' callers to read. Both methods show any deployment error in a message box and return False, so
' False means either nothing to do or a failure.
Imports System.Deployment.Application


Namespace updateclass
Public Class update
    ''' <summary>
    ''' Set only by checkforupdate; updatenow relies on it.
    ''' </summary>
    Dim appdep As ApplicationDeployment
    Public progver As Version
    Public updaterequired As Boolean
    Public updatesize As Long

    Public Function checkforupdate() As Boolean
        Try
            ' Throws InvalidOperationException when the application was not deployed through
            ' ClickOnce, which lands in the catch below.
            appdep = ApplicationDeployment.CurrentDeployment
            Dim info As UpdateCheckInfo = appdep.CheckForDetailedUpdate()
            If info.UpdateAvailable Then

                ' These fields change only when an update exists; otherwise they keep their
                ' earlier values.
                progver = info.AvailableVersion
                updaterequired = info.IsUpdateRequired
                updatesize = info.UpdateSizeBytes
                Return True

            Else
                Return False
            End If

        Catch dde As DeploymentException
            MsgBox(dde.Message)
            Return False
        Catch ioe As InvalidOperationException
            MsgBox(ioe.Message)
            Return False
        Catch appe As ApplicationException
            MsgBox(appe.Message)
            Return False

        End Try

    End Function

    Public Function updatenow() As Boolean

        Try
            If Not appdep.Update() Then
                Return False

            Else
                Return True

            End If

        Catch dde As DeploymentException
            MsgBox(dde.Message)
            Return False
        Catch ioe As InvalidOperationException
            MsgBox(ioe.Message)
            Return False
        Catch appe As ApplicationException
            MsgBox(appe.Message)
            Return False

        End Try

    End Function

End Class
End Namespace
