' Handles main-menu clicks that open modal information dialogs, install utilities and authorize a
' license, check for updates, and start an external updater. Handlers talk to the rest of the form
' through shared fields. Respuesta holds each prompt's answer, and intSis is set before
' Proceso_Actualizacion or Consultar_Version runs. Most handlers show a wait cursor during the
' work and restore the default cursor afterwards.
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports dllActualizaSsDat

Partial Public Class frmSS_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used by the software-update handler to install the updater before it is launched.
    ''' </summary>
    Private claInstalarSieVer As claseInstalarSieVer
    ''' <summary>
    ''' Used by the utilities handler once the user confirms the first prompt.
    ''' </summary>
    Private claInsUtiKey As claseInstalarUtiKey

    Private Sub VersionesAutorizadasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionesAutorizadasToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmSieVerVerAut As New frmSS_ConsultarVersionesAut
        frmSieVerVerAut.ShowDialog()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ManualesPresentacionesYFolletosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualesPresentacionesYFolletosToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim frmMan As New frmSS_Manuales
            frmMan.ShowDialog()
            ' The manuals dialog is disposed only after ShowDialog returns, that is, once the user
            ' closes it.
            frmMan.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        ' Any exception from the manuals form is shown, and the cursor is still restored.
        Cursor.Current = Cursors.Default
    End Sub

    'Instala las utilerias del sistema BD SQL
    Private Sub InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstalarUtileriasDeBDSqlYAutorizaLicenciaToolStripMenuItem.Click
        ' Button2 is the default, so pressing Enter answers No and nothing is installed.
        Respuesta = MessageBox.Show("El sistema verificará la versión e instalará:" & Chr(13) & "1.  Utilerias de bases de datos Sql" & Chr(13) & "2.  Autoriza Licencia" & Chr(13) & Chr(13) & "Desea actualizar el software?" & Chr(13) & "Confirmar...", "Verificar nueva versión de software...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        If Respuesta = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            claInsUtiKey.Instalar_UtiKey()
            Cursor.Current = Cursors.Default
        End If

        ' Asked whatever the first answer was, so the user can skip the utilities and still run
        ' the update, or the reverse.
        Respuesta = MessageBox.Show("Desea instalar: Actualizar Software Nubalia Net ?:" & Chr(13) & "Desea actualizar el software?" & Chr(13) & "Confirmar...", "Actualizar Software Nubalia Net...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        If Respuesta = Windows.Forms.DialogResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            ' The selector goes through the shared intSis field instead of being passed as an
            ' argument, so it must be set before the call.
            intSis = 34
            Me.Proceso_Actualizacion()
            Cursor.Current = Cursors.Default
        End If

        ' Sounds after both prompts whatever was chosen.
        Beep()

    End Sub

    'Actualizar el sistema de Administrador
    Private Sub ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsultarActualizacionesDelAdministradorJalsanixToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        intSis = 81
        Me.Consultar_Version()
        ' The check box is cleared after the version query returns.
        Me.chkConVer.Checked = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ActualizarSoftwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarSoftwareToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor

        'Antes de ejecutar el sistema verifica que tenga instalado el software actualizaSieVer
        claInstalarSieVer.Instalar_SieVer()

        strSistema = strPF & "\Grupo Nubalia\Actualizar Software Nubalia Net\SieVer.exe"

        ' GetFileNameWithoutExtension turns "...\SieVer.exe" into "SieVer", the process name that
        ' GetProcessesByName expects.
        Dim nProcs As Integer = _
        System.Diagnostics.Process.GetProcessesByName(IO.Path.GetFileNameWithoutExtension(strSistema)).Length
        ' The launch is skipped when a process of that name is already running.
        If nProcs > 0 Then Exit Sub

        ' bolMineLio is True only while Ejecutar_sistema runs and is reset when it returns.
        bolMineLio = True
        Me.Ejecutar_sistema()
        bolMineLio = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm As New frmSS_AcercaDe
        frm.ShowDialog()
        ' Disposed once the modal dialog closes, releasing its resources right away.
        frm.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

End Class
