' Stand-in for ClickOnce (System.Deployment.Application), which Mono does not have. Only the members
' that updateclass.update calls. The deployment is an update folder named by the environment
' variable RALRANIA_UPDATE_FOLDER; without it the program is not deployed, and CurrentDeployment
' throws InvalidOperationException as in .NET. An update is available when the folder's copy of the
' program (same file name as the running one) has a higher assembly version; its size is the sum
' of the folder's file sizes; Update copies the folder over the program's folder.
Imports System.IO
Imports System.Reflection

Namespace System.Deployment.Application

    Public Class ApplicationDeployment
        Private ReadOnly updateFolder As String

        Private Sub New(ByVal updateFolder As String)
            Me.updateFolder = updateFolder
        End Sub

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Dim folder As String = Environment.GetEnvironmentVariable("RALRANIA_UPDATE_FOLDER")
                If String.IsNullOrEmpty(folder) Then Throw New InvalidOperationException("Application identity is not set.")
                Return New ApplicationDeployment(folder)
            End Get
        End Property

        Public Function CheckForDetailedUpdate() As UpdateCheckInfo
            Dim program As String = Path.Combine(updateFolder, Path.GetFileName(Assembly.GetEntryAssembly().Location))
            If Not File.Exists(program) Then Throw New DeploymentException("The update could not be found: " & program)
            Dim info As New UpdateCheckInfo
            info.AvailableVersion = AssemblyName.GetAssemblyName(program).Version
            info.UpdateAvailable = info.AvailableVersion > Assembly.GetEntryAssembly().GetName().Version
            For Each updateFile As String In Directory.GetFiles(updateFolder, "*", SearchOption.AllDirectories)
                info.UpdateSizeBytes += New FileInfo(updateFile).Length
            Next
            Return info
        End Function

        ''' <summary>False when there is no newer version. A file is removed before it is copied, so the
        ''' running program keeps its old (still open) files.</summary>
        Public Function Update() As Boolean
            If Not CheckForDetailedUpdate().UpdateAvailable Then Return False
            Dim programFolder As String = AppDomain.CurrentDomain.BaseDirectory
            Try
                For Each updateFile As String In Directory.GetFiles(updateFolder, "*", SearchOption.AllDirectories)
                    Dim target As String = Path.Combine(programFolder, updateFile.Substring(updateFolder.Length).TrimStart(Path.DirectorySeparatorChar))
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    File.Delete(target)
                    File.Copy(updateFile, target)
                Next
            Catch ex As IOException
                Throw New DeploymentException(ex.Message, ex)
            End Try
            Return True
        End Function
    End Class

    Public Class UpdateCheckInfo
        Public Property UpdateAvailable As Boolean
        Public Property AvailableVersion As Version
        Public Property IsUpdateRequired As Boolean
        Public Property UpdateSizeBytes As Long
    End Class

    Public Class DeploymentException
        Inherits SystemException

        Public Sub New(ByVal message As String, Optional ByVal innerException As Exception = Nothing)
            MyBase.New(message, innerException)
        End Sub
    End Class

End Namespace
