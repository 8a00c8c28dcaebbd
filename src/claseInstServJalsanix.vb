Option Strict Off
Option Explicit On
Imports System.IO
Imports System.ServiceProcess
Public Class claseInstServJalsanix

    Private binpath As String
    Private strPF As String
    ''' <summary>
    ''' Appended directly to the Program Files folder, so it begins with a backslash and has none at
    ''' the end.
    ''' </summary>
    Private strPathDirUti As String = "\Utilerias JALSANIX\Utilerias de Base de Datos SQL"
    Private strServicio As String = "Servicio Jalsanix"
    Private strDesc As String = "Requerido para Software Jalsanix"
    Private bolBan As Boolean
    Private p As System.Diagnostics.Process
    Private controller As New ServiceController

    Public Sub Instalar_ServicioJalsanix()
        ' If the variable reads AMD64, the path is built under Program Files (x86); otherwise it
        ' uses the plain Program Files folder.
        strPF = Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = Environment.GetEnvironmentVariable("programfiles")
        End If
        binpath = strPF & strPathDirUti & "\SieSvc.exe"
        ' Nothing happens unless SieSvc.exe exists. Status 1 (stopped) starts the service, 3 (the
        ' status query threw, as it does for a service not yet registered) creates it, and 2, or 0
        ' for a pending state, leaves it alone.
        If File.Exists(binpath) Then
            Select Case VerificarServicioEnEjecucion(strServicio)
                Case 1
                    IniciarServicio(strServicio)
                Case 2
                Case 3
                    Instalar_Servicio(strServicio)
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 for Stopped and 2 for Running. States such as StartPending reach no Return, so the
    ''' result is 0, and any exception gives 3.
    ''' </summary>
    Public Function VerificarServicioEnEjecucion(ByVal serviceName As String) As Integer
        Try
            Dim objservicecontroller As New ServiceController(serviceName)
            If objservicecontroller.Status = ServiceControllerStatus.Stopped Then
                Return 1
            Else
                If objservicecontroller.Status = ServiceControllerStatus.Running Then
                    Return 2
                End If
            End If
        Catch ex As Exception
            bolBan = False
            Return 3
        End Try
    End Function

    ''' <summary>
    ''' Any failure to start, for example because the service is already running, is swallowed.
    ''' </summary>
    Private Sub IniciarServicio(ByVal serv As String)
        Dim strEstado As String
        controller.MachineName = "."
        controller.ServiceName = serv
        Try
            strEstado = controller.Status.ToString
            controller.Start()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Instalar_Servicio(ByVal serv As String)
        Dim sout As String
        p = New Process
        With p.StartInfo
            .FileName = "sc"
            ' sc needs the space after binpath= and start=, and the quotes keep the spaces in the
            ' Program Files path together.
            .Arguments = "create " & """" & serv & """ binpath= " & """" & binpath & """" & " start= auto"
            .UseShellExecute = False
            .RedirectStandardError = True
            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .WindowStyle = ProcessWindowStyle.Hidden
            .CreateNoWindow = True
        End With
        Try
            p.Start()
            ' Output is read before WaitForExit so that a full redirected pipe cannot stall sc.
            sout = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            With p.StartInfo
                ' Only the arguments change, so the second sc run reuses every other StartInfo
                ' setting.
                .Arguments = "description " & """" & serv & """" & " " & """" & strDesc & """"
            End With
            p.Start()
            sout = p.StandardOutput.ReadToEnd
            p.WaitForExit()
        Catch excepcion As Exception
            sout = excepcion.ToString
        End Try
        ' This runs even if sc failed.
        IniciarServicio(strServicio)
    End Sub
End Class
