' Lets the user view manuals, slide presentations and brochures, and play one music track, from a
' JalsanixDocs folder on the current drive, and fetches missing or refreshed files from a server.
' Load reads the server name, fills the file-name tables, selects the first item of each combo and
' deletes leftover files matching fixed patterns. Each document button sets the shared fields
' strDocumento, strPathDoc and strStatus and then calls Proc_ExhibirDocumento, which reads them to
' pick the local folder. If the file is present and no refresh is asked for, it opens the file.
' Otherwise it runs Proceso_Borrar and then Traer_Documento. The bolMusica flag switches those two
' routines to the music file's two names, so it must be set before that call and cleared after it.
Imports System.IO
Public Class frmSS_Manuales
    ''' <summary>
    ''' Holds the result of the last Yes/No prompt, which is compared with vbYes right after each
    ''' MessageBox.
    ''' </summary>
    Dim Respuesta As Object
    Dim ExisteCarpeta As Boolean
    Dim bolError As Boolean
    ''' <summary>
    ''' True only while InstalarToolStripButton_Click runs Proc_ExhibirDocumento. It makes
    ''' Proceso_Borrar delete strDocumento2 and makes Traer_Documento rename the downloaded file to
    ''' strDocumento2.
    ''' </summary>
    Dim bolMusica As Boolean
    Dim proLoc As New Process

    Dim strUrl As String
    Dim strPathFs As String = "/JalsanixDocumentacion/Pdf/Manuales/"
    Dim strPathPdfManFs As String = "JalsanixDocumentacion/Pdf/Manuales/"
    Dim strPathFsPpsPro As String = "/JalsanixDocumentacion/Pps/ProcesosDeControl/"
    Dim strUrlFs As String
    Dim strPathFsPpsSis As String = "/JalsanixDocumentacion/Pps/Sistemas/"
    Dim strPathFsPps2 As String = "/JalsanixDocumentacion/Pps/"
    Dim strManualSis As String = "ManualSieAnv.pdf"
    Dim strDirSie As String = "\Sistemas JALSANIX"
    Dim strPathPdf As String = Mid(CurDir(), 1, 2) & "\JalsanixDocs\Pdf\"
    Dim strPathPps As String = Mid(CurDir(), 1, 2) & "\JalsanixDocs\Pps\"
    ''' <summary>
    ''' Root folder whose existence Proc_ExhibirDocumento checks before it opens or fetches
    ''' anything.
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) & "\JalsanixDocs\"
    Dim strPF As String
    Dim strPathWget, str1, str2, strArchivo, strArchivoAnt, strPathFsJalsanix As String
    Dim strStatus As String

    Dim strRegTem As New RegistroTem
    ''' <summary>
    ''' strDocumento is the bare file name given to the viewer and appended to the download URL.
    ''' strDocumento2 is the name the music file carries on disk after its rename.
    ''' </summary>
    Dim strDocumento, strDocumento2, strMensaje As String
    Dim proProc As New Process
    ''' <summary>
    ''' Each table is filled from index 1 up to its upper bound, and slot 0 stays empty because the
    ''' handlers read SelectedIndex + 1. A combo must therefore not list more items than its table's
    ''' upper bound, or the lookup throws IndexOutOfRangeException.
    ''' </summary>
    Dim strManPos(18) As String
    Dim strManVta(9) As String
    Dim strManOpe(10) As String
    Dim strManAdm(11) As String

    Dim strPreVta(9) As String
    Dim strPreOpe(10) As String
    Dim strPreAdm(11) As String
    Dim strPreProCon(11) As String
    Dim strPreSolErp(8) As String

    Dim strFolVta(12) As String
    Dim strFolOpe(11) As String
    Dim strFolAdm(14) As String
    Dim strFolOtr(6) As String
    Dim strFolVar(13) As String
    Dim strFolErp(9) As String

    ''' <summary>
    ''' Each document button sets intCmb to its own code, from 0 to 14.
    ''' </summary>
    Dim intMax, intI, intTipo, intIns, intCmb As Integer
    Dim strArch, strTem As String
    Dim strSqlServer, strLinea As String

    Dim strPathDoc As String
    ''' <summary>
    ''' Server-relative folders. Each starts and ends with "/" because Traer_Documento joins
    ''' mPathUrl, one of these folders and the bare file name with no separator of its own.
    ''' </summary>
    Dim strPathPrePro As String = "/JalsanixDocumentacion/Jalsanix/Presentaciones/ProcesosDeControl/"
    Dim strPathPreSolErp As String = "/JalsanixDocumentacion/Jalsanix/Presentaciones/SolucionJalsanixErp/"
    Dim strPathPreSftVta As String = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Software/Ventas/"
    Dim strPathPreSftOpe As String = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Software/Operacion/"
    Dim strPathPreSftAdm As String = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Software/Administracion/"
    Dim strPathPreSftInt As String = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Software/Internos/"
    Dim strPathPreSftOtr As String = "/JalsanixDocumentacion/Jalsanix/Presentaciones/Software/Otros/"
    Dim strPathManPos As String = "/JalsanixDocumentacion/Jalsanix/Manuales/PuntoDeventa/"
    Dim strPathManVta As String = "/JalsanixDocumentacion/Jalsanix/Manuales/Software/Ventas/"
    Dim strPathManOpe As String = "/JalsanixDocumentacion/Jalsanix/Manuales/Software/Operacion/"
    Dim strPathManAdm As String = "/JalsanixDocumentacion/Jalsanix/Manuales/Software/Administracion/"
    Dim strPathManOtr As String = "/JalsanixDocumentacion/Jalsanix/Manuales/Software/Otros/"
    Dim strPathPubFol As String = "/JalsanixDocumentacion/Jalsanix/Publicidad/Folletos/"
    Dim strPathPubInt As String = "/JalsanixDocumentacion/Jalsanix/Publicidad/Introduccion/"
    Dim strPathPubSftVta As String = "/JalsanixDocumentacion/Jalsanix/Publicidad/Software/Ventas/"
    Dim strPathPubSftOpe As String = "/JalsanixDocumentacion/Jalsanix/Publicidad/Software/Operacion/"
    Dim strPathPubSftAdm As String = "/JalsanixDocumentacion/Jalsanix/Publicidad/Software/Administracion/"
    Dim strPathPubSftOtr As String = "/JalsanixDocumentacion/Jalsanix/Publicidad/Software/Otros/"
    Dim strPathPubSolErp As String = "/JalsanixDocumentacion/Jalsanix/Publicidad/SolucionJalsanixErp/"

    ''' <summary>
    ''' Set by Instala_Musica to the music file's folders and to its downloaded and renamed names.
    ''' </summary>
    Dim strPathFuePdf, strPathDesPdf, strArchPdf, strDocAnt, strDocPdf As String
    ''' <summary>
    ''' strDoc is the full local path of the requested document, strFue the download URL and strDes
    ''' the local target. All three are recomputed on every request.
    ''' </summary>
    Dim strDoc, strFue, strDes As String

    Dim objFSO As Scripting.FileSystemObject
    Dim objFile As Object

    Private Sub frmSS_Manuales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Picks a Program Files folder. When processor_architecture reads "AMD64" the
        ' programfiles(x86) variable is used; otherwise plain programfiles is used.
        strPF = System.Environment.GetEnvironmentVariable("processor_architecture")
        If strPF = "AMD64" Then
            strPF = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPF = System.Environment.GetEnvironmentVariable("programfiles") 'x86
        End If

        ' Mid(CurDir(), 1, 2) is the drive of the current directory: with "D:\Jalsanix" it gives
        ' "D:\JalsanixDocs\SqlServer.txt". The path fields above are built the same way when the
        ' form is created, before any ChDir below.
        strSqlServer = Mid(CurDir(), 1, 2) & "\JalsanixDocs\SqlServer.txt"
        ' Only the first line of the file is read; it names the server that the URL fields below
        ' are built from.
        If System.IO.File.Exists(strSqlServer) Then
            ' File number 1 is used directly, so no other file may be open under that number while
            ' this runs. FileClose(1) below releases it.
            FileOpen(1, strSqlServer, OpenMode.Input)
            Try
                strLinea = LineInput(1)
                ' The Try turns an empty file or a line that cannot be trimmed into an empty server
                ' name instead of an error.
                mSvr = strLinea.Trim
            Catch ex As Exception
                mSvr = ""
            End Try
            FileClose(1)
        Else
            ' Without the file, a built-in default server name is used.
            mSvr = "docs-server.example"
        End If

        ' strUrl and strUrlFs both derive from mSvr, so they follow whatever the file supplied,
        ' including an empty name.
        strUrl = "http://USER:PASSWORD@" + mSvr
        strUrlFs = mSvr

        ' These three routines fill the file-name tables that every button handler indexes, so
        ' they must run before any click.
        Cargar_Manuales()
        Cargar_Presentaciones()
        Cargar_Folletos()

        ' Setting index 0 requires each combo to hold at least one item, or an
        ' ArgumentOutOfRangeException stops the load. It also means a button pressed without a
        ' choice uses table slot 1.
        cmbManPos.SelectedIndex = 0
        cmbManVta.SelectedIndex = 0
        cmbManOpe.SelectedIndex = 0
        cmbManAdm.SelectedIndex = 0

        cmbPreVta.SelectedIndex = 0
        cmbPreOpe.SelectedIndex = 0
        cmbPreAdm.SelectedIndex = 0
        cmbPreProCon.SelectedIndex = 0
        cmbPreSolErp.SelectedIndex = 0

        cmbFolVta.SelectedIndex = 0
        cmbFolOpe.SelectedIndex = 0
        cmbFolAdm.SelectedIndex = 0
        cmbFolOtr.SelectedIndex = 0
        cmbFolVar.SelectedIndex = 0
        cmbFolErp.SelectedIndex = 0

        ' Update mode starts off, so the first click opens an existing local copy instead of
        ' re-fetching it.
        chkAct.Checked = False
        bolMusica = False

        ' Deletes leftover files matching these patterns. Kill raises an error when nothing
        ' matches, and the empty Catch absorbs it. The ChDir calls are outside the Try, so both
        ' folders must exist when the form loads.
        ChDir(strPathPdf) : Try : Kill("Manual*.pdf") : Catch ex As Exception : End Try
        ChDir(strPathPps) : Try : Kill("Sistema*.pps") : Catch ex As Exception : End Try
        ' Has no ChDir of its own; it relies on the previous line leaving the current directory at
        ' strPathPps.
        Try : Kill("Analisis*.pps") : Catch ex As Exception : End Try

        Dim myResizeForm As New claseResizeForm
        ' The form is resized to mWidth and mHeight before centering, so the centering uses the
        ' final size.
        myResizeForm.ResizeForm(Me, mWidth, mHeight)
        Me.CenterToScreen()

        Dim Logo As New claseLogoJalsanix
        Logo.clase_ExhibeLogo()
        ' Each assignment has its own Try, so a missing image or icon keeps the form's existing
        ' one and does not block the other assignment.
        Try : Me.PicLogo.Image = Logo.clase_picLogo1c : Catch ex As Exception : End Try
        Try : Me.Icon = Logo.clase_icon : Catch ex As Exception : End Try

        cmbManPos.Focus()

    End Sub

    ''' <summary>
    ''' Every document button follows this pattern: it sets strDocumento, strPathDoc and strStatus
    ''' ("1" for the Pdf folder, "2" for the Pps folder) and then calls Proc_ExhibirDocumento.
    ''' Example: the first item of cmbManPos gives strManPos(1), "Man_Pos_AdministradorDeMesas.pdf",
    ''' fetched from strPathManPos.
    ''' </summary>
    Private Sub btnConManPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConManPos.Click
        intCmb = 0 : strDocumento = strManPos(cmbManPos.SelectedIndex + 1).ToString
        strPathDoc = strPathManPos
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnConManVta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConManVta.Click
        intCmb = 1 : strDocumento = strManVta(cmbManVta.SelectedIndex + 1).ToString
        strPathDoc = strPathManVta
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnConManOpe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConManOpe.Click
        intCmb = 2 : strDocumento = strManOpe(cmbManOpe.SelectedIndex + 1).ToString
        strPathDoc = strPathManOpe
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnConManAdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConManAdm.Click
        intCmb = 3 : strDocumento = strManAdm(cmbManAdm.SelectedIndex + 1).ToString
        strPathDoc = strPathManAdm
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    ''' <summary>
    ''' Presentations use status "2", so they are looked for and saved under modPathPps instead of
    ''' the Pdf folder.
    ''' </summary>
    Private Sub btnPreVta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreVta.Click
        intCmb = 4 : strDocumento = strPreVta(cmbPreVta.SelectedIndex + 1).ToString
        strPathDoc = strPathPreSftVta
        strStatus = "2"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnPreOpe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreOpe.Click
        intCmb = 5 : strDocumento = strPreOpe(cmbPreOpe.SelectedIndex + 1).ToString
        strPathDoc = strPathPreSftOpe
        strStatus = "2"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnPreAdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreAdm.Click
        intCmb = 6 : strDocumento = strPreAdm(cmbPreAdm.SelectedIndex + 1).ToString
        strPathDoc = strPathPreSftAdm
        strStatus = "2"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnPreProCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreProCon.Click
        intCmb = 7 : strDocumento = strPreProCon(cmbPreProCon.SelectedIndex + 1).ToString
        strPathDoc = strPathPrePro
        strStatus = "2"
        Proc_ExhibirDocumento()
    End Sub
    Private Sub btnPreSolErp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreSolErp.Click
        intCmb = 8 : strDocumento = strPreSolErp(cmbPreSolErp.SelectedIndex + 1).ToString
        strPathDoc = strPathPreSolErp
        strStatus = "2"
        Proc_ExhibirDocumento()
    End Sub

    ''' <summary>
    ''' Brochures are PDFs, so they use status "1" like the manuals even though their server folders
    ''' are under Publicidad.
    ''' </summary>
    Private Sub btnConFolVta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConFolVta.Click
        intCmb = 9 : strDocumento = strFolVta(cmbFolVta.SelectedIndex + 1).ToString
        strPathDoc = strPathPubSftVta
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnConFolOpe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConFolOpe.Click
        intCmb = 10 : strDocumento = strFolOpe(cmbFolOpe.SelectedIndex + 1).ToString
        strPathDoc = strPathPubSftOpe
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnConFolAdm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConFolAdm.Click
        intCmb = 11 : strDocumento = strFolAdm(cmbFolAdm.SelectedIndex + 1).ToString
        strPathDoc = strPathPubSftAdm
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnConFolOtr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConFolOtr.Click
        intCmb = 12 : strDocumento = strFolOtr(cmbFolOtr.SelectedIndex + 1).ToString
        strPathDoc = strPathPubSftOtr
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnConFolVar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConFolVar.Click
        intCmb = 13 : strDocumento = strFolVar(cmbFolVar.SelectedIndex + 1).ToString
        ' Indexes 0 to 3 (Pub_DiagramaElectrico to Pub_TabletPc) come from the Folletos server
        ' folder. Indexes 4 to 12 (Pub_CartaIntroductoria onward) come from Introduccion. Together
        ' the two ranges cover all 13 entries of strFolVar.
        Select Case cmbFolVar.SelectedIndex
            Case 0 To 3
                strPathDoc = strPathPubFol
            Case 4 To 12
                strPathDoc = strPathPubInt
        End Select
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    Private Sub btnConFolSolErp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConFolSolErp.Click
        intCmb = 14 : strDocumento = strFolErp(cmbFolErp.SelectedIndex + 1).ToString
        strPathDoc = strPathPubSolErp
        strStatus = "1"
        Proc_ExhibirDocumento()
    End Sub

    ''' <summary>
    ''' Reads the fields the caller set, plus bolMusica. It opens the local copy, or offers to fetch
    ''' the file when it is missing or when chkAct asks for a refresh.
    ''' </summary>
    Private Sub Proc_ExhibirDocumento()
        ' Stops before touching any subfolder if the JalsanixDocs root on the current drive is
        ' missing.
        ExisteCarpeta = System.IO.Directory.Exists(strPathDocs)
        If ExisteCarpeta = False Then
            MessageBox.Show("No tiene instalado JalsanixDocs.", "JalsanixDocs no instalado...", MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
            Exit Sub
        End If

        ' "1" and "2" are the only values the handlers set. The ChDir also sets the folder against
        ' which the bare names used later by Process.Start, Kill and Rename are resolved.
        Select Case strStatus
            Case "1"
                ChDir(modPathPdf) : strDoc = modPathPdf & "\" & strDocumento
            Case "2"
                ChDir(modPathPps) : strDoc = modPathPps & "\" & strDocumento
        End Select

        ' With chkAct clear, an existing file is opened and a missing one is offered for download.
        ' With chkAct checked, the file is fetched again even if it exists.
        If chkAct.Checked = False Then
            If Dir(strDoc) = "" Then
                ' The default button is No (Button2), so pressing Enter declines the download.
                Respuesta = MessageBox.Show("Desea instalarlo del Servidor Jalsanix?" & Chr(13) & _
                "Nota: Requiere servicio de internet" & Chr(13) & _
                "Confirmar...", "Documento no disponible...", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button2)

                If Respuesta = vbYes Then
                    ' The old file is deleted first so the fresh download replaces it. In music
                    ' mode Proceso_Borrar deletes strDocumento2 instead.
                    Proceso_Borrar()
                    Traer_Documento()
                End If
            Else
                Try
                    proProc = New Process
                    ' Only the bare file name is given and the file opens with the program
                    ' associated with its extension; the ChDir above is what places it in the
                    ' right folder.
                    proProc.StartInfo.FileName = strDocumento
                    proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    proProc.Start()
                    ' WaitForExit blocks this form's thread until the viewer closes, so the form
                    ' does not respond meanwhile.
                    proProc.WaitForExit()
                    proProc.Close()

                Catch ex As Exception
                    ' Shows the launch error, for example when no program is associated with the
                    ' extension.
                    MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, _
                         MessageBoxIcon.Error)
                End Try
            End If
        Else
            Respuesta = MessageBox.Show("Desea actualizarlo del Servidor Jalsanix?" & Chr(13) & _
            "Nota: Requiere servicio de internet" & Chr(13) & _
            "Confirmar...", "Confirmar actualización...", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
            MessageBoxDefaultButton.Button2)

            If Respuesta = vbYes Then
                Proceso_Borrar()
                Traer_Documento()
            End If
        End If
        ' Clearing the box makes a refresh request apply to one click only. The Exit Sub at the
        ' missing-root check returns before this line and leaves the box as it was.
        chkAct.Checked = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Errors from Kill, such as a file that does not exist yet, are swallowed so that a first
    ''' install still goes on to the download.
    ''' </summary>
    Private Sub Proceso_Borrar()
        If bolMusica = True Then
            Try : Kill(strDocumento2) : Catch ex As Exception : End Try
        Else
            Try : Kill(strDoc) : Catch ex As Exception : End Try
        End If
    End Sub

    Private Sub Traer_Documento()
        ' strPathDoc starts with "/", so mPathUrl must not end with one. Example: mPathUrl &
        ' "/JalsanixDocumentacion/Jalsanix/Manuales/Software/Ventas/" & "Man_VentasPos.pdf".
        strFue = mPathUrl & strPathDoc & strDocumento
        ' The target is the same local path whose absence or refresh led here.
        strDes = strDoc

        Try
            ' Passes mPswUsr and mPswDoc as user name and password and asks for a progress dialog,
            ' a 5000 ms timeout and overwrite. A Cancel in the dialog throws and lands in the
            ' Catch below with bolError set to True.
            My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswDoc, True, 5000, True, FileIO.UICancelOption.ThrowException)
            ' After a call that did not throw, Dir checks the disk again, so the message reports
            ' whether the file really arrived.
            If Dir(strDes) = "" Then
                MessageBox.Show("No localizó el documento solicitado..." & Chr(13) & _
                     "El documento no está disponible, o" & Chr(13) & _
                       "No se estableció comunicación con el Servidor Jalsanix.", "Status", MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
            Else
                MessageBox.Show("Documento instalado" & Chr(13) & _
                     "Ya puede consultarlo", "Satus", MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
            End If
            bolError = False

        Catch ex As Exception
            MessageBox.Show("Operación cancelada...", "Status...")
            bolError = True
        End Try

        ' After a failure or a cancel, any partial file at strDes is removed; the Kill error is
        ' ignored when nothing was written.
        If bolError = True Then
            Try : Kill(strDes) : Catch ex As Exception : End Try
        End If

        ' In music mode the file arrives as strDocumento ("0101Pista1.mp3") and is renamed to
        ' strDocumento2 ("01 01 Pista 1.mp3"), the name Escucha_Musica plays. Both names resolve
        ' in the folder that Proc_ExhibirDocumento changed to.
        If bolMusica = True Then
            Try : Rename(strDocumento, strDocumento2) : Catch ex As Exception : End Try
        End If
    End Sub

    ''' <summary>
    ''' Plays strDocumento from strPathPps with its associated program. Unlike document viewing it
    ''' does not wait for the program to exit, so the form stays responsive.
    ''' </summary>
    Private Sub Escucha_Musica()
        ChDir(strPathPps)
        If Dir(strDocumento) <> "" Then
            Try
                proProc = New Process
                proProc.StartInfo.FileName = strDocumento
                proProc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                proProc.Start()
                ' Close only releases this object's handle; the started player keeps running.
                proProc.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, _
                     MessageBoxIcon.Error)
                Exit Sub
            End Try
        Else
            ' The same text as after a failed download is shown, since a missing track usually
            ' means it was never installed.
            MessageBox.Show("No localizó el documento solicitado..." & Chr(13) & _
                 "El documento no está disponible, o" & Chr(13) & _
                   "No se estableció comunicación con el Servidor Jalsanix.", "Status", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Checks for strDocumento2 under modPathPps, so strDocumento2 must be set before the call. It
    ''' offers to install the track when it is missing and to update it when present; both prompts
    ''' default to No.
    ''' </summary>
    Private Sub Proc_Musica()
        strArchivo = modPathPps & "\" & strDocumento2
        intTipo = 2 'musica o audio
        If Dir(strArchivo) = "" Then
            Respuesta = MessageBox.Show("Desea instalar el fondo musical del Servidor Jalsanix?" & Chr(13) & _
             "Nota: Requiere servicio de internet" & Chr(13) & _
             "Confirmar...", "Proceso: Instalación de fondo musical...", _
             MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
             MessageBoxDefaultButton.Button2)

            If Respuesta = vbYes Then
                Instala_Musica()
            Else
                Exit Sub
            End If
        Else
            Respuesta = MessageBox.Show("El fondo musical  ya está instalado en su computadora " _
             & Chr(13) & "Desea actualizar la útima versión del Servidor Jalsanix?" & Chr(13) & _
        "Nota: Requiere servicio de internet" & Chr(13) & _
        "Confirmar...", "Proceso: Actualización de fondo musical...", _
             MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
             MessageBoxDefaultButton.Button2)

            If Respuesta = vbYes Then
                ' On update the existing file is deleted before Instala_Musica runs; a delete
                ' error is ignored.
                ChDir(modPathPps)
                Try : Kill(strArchivo) : Catch ex As Exception : End Try

                Instala_Musica()
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the music source and target fields and renames "0101Pista1.mp3" to "01 01 Pista 1.mp3"
    ''' inside strPathPps. It then reports success only when the spaced name exists there.
    ''' </summary>
    Private Sub Instala_Musica()
        strPathFuePdf = "/JalsanixDocumentacion/Pps/"
        strPathDesPdf = Mid(CurDir(), 1, 2) & "\JalsanixDocs\Pps\"
        strDocAnt = "01 01 Pista 1.mp3"
        strArchPdf = "0101Pista1.mp3"

        ' Rename errors, such as a missing source or an existing target, are ignored; the Dir
        ' check below decides which message appears.
        ChDir(strPathPps) : Try : Rename(strArchPdf, strDocAnt) : Catch ex As Exception : End Try


        If Dir(strDocAnt) = "" Then
            MessageBox.Show("No localizó el fondo musical..." & Chr(13) & _
                 "El fondo muscical no está disponible, o" & Chr(13) & _
                   "No se estableció comunicación con el Servidor Jalsanix.", "Status", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
        Else
            MessageBox.Show("Fondo musical instalado" & Chr(13) & _
                 "Ya puede escucharlo", "Satus", MessageBoxButtons.OK, _
            MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Entry order must match the item order of the matching combo, since combo item n selects
    ''' entry n + 1.
    ''' </summary>
    Private Sub Cargar_Manuales()

        strManPos(1) = "Man_Pos_AdministradorDeMesas.pdf"
        strManPos(2) = "Man_Pos_AsignarAdjetivosAcuentas.pdf"
        strManPos(3) = "Man_Pos_Certificados.pdf"
        strManPos(4) = "Man_Pos_ComisionBancaria.pdf"
        strManPos(5) = "Man_Pos_ConsultarCatalogoDeSkus.pdf"
        strManPos(6) = "Man_Pos_CorresponsalCambiario.pdf"
        strManPos(7) = "Man_Pos_GuiaRapidaParaOperarElPuntoDeVenta.pdf"
        strManPos(8) = "Man_Pos_ImpimirCodigodeBarraEnNota.pdf"
        strManPos(9) = "Man_Pos_InterfaseFrontDesk.pdf"
        strManPos(10) = "Man_Pos_MantenimientoRemoto.pdf"
        strManPos(11) = "Man_Pos_MenuDelDia.pdf"
        strManPos(12) = "Man_Pos_PluDeTiempo.pdf"
        strManPos(13) = "Man_Pos_PlusDeNumeros.pdf"
        strManPos(14) = "Man_Pos_Recompensas.pdf"
        strManPos(15) = "Man_Pos_ServidorDeRespaldoEspejo.pdf"
        strManPos(16) = "Man_Pos_UsoDeMacros.pdf"
        strManPos(17) = "Man_Pos_VideoRemotos.pdf"
        ' strManPos(18) and strManVta(8) name the same file from different server folders. Both
        ' map to the same local path under modPathPdf, so a copy fetched through either button
        ' also satisfies the other.
        strManPos(18) = "Man_PuntoDeVentaJalsanix.pdf"

        strManVta(1) = "Man_AnalisisDeVentas.pdf"
        strManVta(2) = "Man_AuditoriaDeVentas.pdf"
        strManVta(3) = "Man_Certificados.pdf"
        strManVta(4) = "Man_ClienteFrecuente.pdf"
        strManVta(5) = "Man_ClubesSocialesYdeportivos.pdf"
        strManVta(6) = "Man_ComunicacionRemota.pdf"
        strManVta(7) = "Man_FacturacionRfc.pdf"
        strManVta(8) = "Man_PuntoDeVentaJalsanix.pdf"
        strManVta(9) = "Man_VentasPos.pdf"

        strManOpe(1) = "Man_AnalisisDeRendimiento.pdf"
        strManOpe(2) = "Man_AuditoriaDeOperacion.pdf"
        strManOpe(3) = "Man_Compras.pdf"
        strManOpe(4) = "Man_Costos.pdf"
        strManOpe(5) = "Man_Facturacion.pdf"
        strManOpe(6) = "Man_InterfaseArgus.pdf"
        strManOpe(7) = "Man_Inventarios.pdf"
        strManOpe(8) = "Man_OrdenesDeCompra.pdf"
        strManOpe(9) = "Man_Presupuestos.pdf"
        strManOpe(10) = "Man_ProgramacionDeProduccion.pdf"

        strManAdm(1) = "Man_ActivosFijos.pdf"
        strManAdm(2) = "Man_AnalisisFinanciero.pdf"
        strManAdm(3) = "Man_ChequesPoliza.pdf"
        strManAdm(4) = "Man_ConciliacionBancaria.pdf"
        strManAdm(5) = "Man_Contabilidad.pdf"
        strManAdm(6) = "Man_CuentasPorCobrar.pdf"
        strManAdm(7) = "Man_CuentasPorPagar.pdf"
        strManAdm(8) = "Man_Diot.pdf"
        strManAdm(9) = "Man_EntradasYsalidas.pdf"
        strManAdm(10) = "Man_Nomina.pdf"
        strManAdm(11) = "Man_Seguridad.pdf"

    End Sub

    ''' <summary>
    ''' Every entry is a .pps file, opened through status "2" from the Pps folder.
    ''' </summary>
    Private Sub Cargar_Presentaciones()

        strPreVta(1) = "Pre_AnalisisDeVentas.pps"
        strPreVta(2) = "Pre_AuditoriaDeVentas.pps"
        strPreVta(3) = "Pre_Certificados.pps"
        strPreVta(4) = "Pre_ClienteFrecuente.pps"
        strPreVta(5) = "Pre_ClubesSocialesYdeportivos.pps"
        strPreVta(6) = "Pre_ComunicacionRemota.pps"
        strPreVta(7) = "Pre_FacturacionRfc.pps"
        strPreVta(8) = "Pre_SistemaDePuntoDeVentaJalsanix_20.pps"
        strPreVta(9) = "Pre_VentasPos.pps"

        strPreOpe(1) = "Pre_AnalisisDeRendimiento.pps"
        strPreOpe(2) = "Pre_AuditoriaDeOperacion.pps"
        strPreOpe(3) = "Pre_Compras.pps"
        strPreOpe(4) = "Pre_Costos.pps"
        strPreOpe(5) = "Pre_Facturacion.pps"
        strPreOpe(6) = "Pre_InterfaseArgus.pps"
        strPreOpe(7) = "Pre_Inventarios.pps"
        strPreOpe(8) = "Pre_OrdenesDeCompra.pps"
        strPreOpe(9) = "Pre_Presupuestos.pps"
        strPreOpe(10) = "Pre_ProgramacionDeProduccion.pps"

        strPreAdm(1) = "Pre_ActivosFijos.pps"
        strPreAdm(2) = "Pre_AnalisisFinanciero.pps"
        strPreAdm(3) = "Pre_ChequesPoliza.pps"
        strPreAdm(4) = "Pre_ConciliacionBancaria.pps"
        strPreAdm(5) = "Pre_Contabilidad.pps"
        strPreAdm(6) = "Pre_CuentasPorCobrar.pps"
        strPreAdm(7) = "Pre_CuentasPorPagar.pps"
        strPreAdm(8) = "Pre_Diot.pps"
        strPreAdm(9) = "Pre_EntradasYsalidas.pps"
        strPreAdm(10) = "Pre_Nomina.pps"
        strPreAdm(11) = "Pre_Seguridad.pps"

        strPreProCon(1) = "Pre_ProcesoControlDeCompras.pps"
        strPreProCon(2) = "Pre_ProcesoDeCancelaciones.pps"
        strPreProCon(3) = "Pre_ProcesoControlDeCostos.pps"
        strPreProCon(4) = "Pre_ProcesoControlDeIngresos.pps"
        strPreProCon(5) = "Pre_ProcesoControlDeInventarios.pps"
        strPreProCon(6) = "Pre_ProcesoDeControlDiario.pps"
        strPreProCon(7) = "Pre_ProcesoCrearCatalogoDePlus.pps"
        ' Names are used exactly as written in both the download URL and the local file name, so
        ' suffixes such as "_03" must match the server file.
        strPreProCon(8) = "Pre_ElementosDeOperacionEnLosNegocios_03.pps"
        strPreProCon(9) = "Pre_ProcesoDeInterfaseArgus.pps"
        strPreProCon(10) = "Pre_ProcesoAltaDeEmpleados.pps"
        strPreProCon(11) = "Pre_ProcesoTipoDeCambio.pps"

        strPreSolErp(1) = "Pre_ErpChequesPoliza.pps"
        strPreSolErp(2) = "Pre_ErpCompras.pps"
        strPreSolErp(3) = "Pre_ErpCostoDeVentas.pps"
        strPreSolErp(4) = "Pre_ErpCuentasPorCobrar.pps"
        strPreSolErp(5) = "Pre_ErpCuentasPorPagar.pps"
        strPreSolErp(6) = "Pre_ErpFacturacion.pps"
        strPreSolErp(7) = "Pre_ErpNomina.pps"
        strPreSolErp(8) = "Pre_ErpVentasPos.pps"

    End Sub

    ''' <summary>
    ''' Several names contain accented letters. Like every entry, they serve unchanged as both the
    ''' server file name and the local file name.
    ''' </summary>
    Private Sub Cargar_Folletos()

        strFolVta(1) = "Pub_AnalisisDeVentas.pdf"
        strFolVta(2) = "Pub_AuditoriaDeventas.pdf"
        strFolVta(3) = "Pub_Certificados.pdf"
        strFolVta(4) = "Pub_ClienteFrecuente.pdf"
        strFolVta(5) = "Pub_ClubesSocialesYdeportivos.pdf"
        strFolVta(6) = "Pub_ComunicaciónRemota.pdf"
        strFolVta(7) = "Pub_FacturaciónElectrónicaRfc.pdf"
        strFolVta(8) = "Pub_KioscoDeFacturacionRfc.pdf"
        strFolVta(9) = "Pub_PromotoresDeVenta.pdf"
        strFolVta(10) = "Pub_SistemasDeVentas.pdf"
        strFolVta(11) = "Pub_VentasAcelular.pdf"
        strFolVta(12) = "Pub_VentasPos.pdf"

        strFolOpe(1) = "Pub_AnalisisDeRendimiento.pdf"
        strFolOpe(2) = "Pub_AuditoriaDeOperación.pdf"
        strFolOpe(3) = "Pub_Compras.pdf"
        strFolOpe(4) = "Pub_Costos.pdf"
        strFolOpe(5) = "Pub_FacturacionElectrónica.pdf"
        strFolOpe(6) = "Pub_InterfaseArgus.pdf"
        strFolOpe(7) = "Pub_Inventarios.pdf"
        strFolOpe(8) = "Pub_OrdenesDeCompra.pdf"
        strFolOpe(9) = "Pub_Presupuestos.pdf"
        strFolOpe(10) = "Pub_ProgramaciónDeProducción.pdf"
        strFolOpe(11) = "Pub_SistemasDeOperacion.pdf"

        strFolAdm(1) = "Pub_ActivosFijos.pdf"
        strFolAdm(2) = "Pub_AdministradorJalsanix.pdf"
        strFolAdm(3) = "Pub_AnalisisFinanciero.pdf"
        strFolAdm(4) = "Pub_ChequesPoliza.pdf"
        strFolAdm(5) = "Pub_ConciliaciónBancaria.pdf"
        strFolAdm(6) = "Pub_Contabilidad.pdf"
        strFolAdm(7) = "Pub_CuentasPorCobrar.pdf"
        strFolAdm(8) = "Pub_CuentasPorPagar.pdf"
        strFolAdm(9) = "Pub_Diot.pdf"
        strFolAdm(10) = "Pub_EntradasYsalidas.pdf"
        strFolAdm(11) = "Pub_IdentificaciónDeDepósitos.pdf"
        strFolAdm(12) = "Pub_Nomina.pdf"
        strFolAdm(13) = "Pub_Seguridad.pdf"
        strFolAdm(14) = "Pub_SistemasDeAdministración.pdf"

        strFolOtr(1) = "Pub_ActualizacionDeSoftwareJalsanixNet.pdf"
        strFolOtr(2) = "Pub_ConsultarDocumentacionJalsanix.pdf"
        strFolOtr(3) = "Pub_CorreoElectrónicoJalsanix.pdf"
        strFolOtr(4) = "Pub_FotosWebCam.pdf"
        strFolOtr(5) = "Pub_RespaldosProgramados.pdf"
        strFolOtr(6) = "Pub_VideoMonitoreo.pdf"

        strFolVar(1) = "Pub_DiagramaElectrico.pdf"
        strFolVar(2) = "Pub_DiagramaRedPosJalsanix.pdf"
        strFolVar(3) = "Pub_FolletoPos.pdf"
        strFolVar(4) = "Pub_TabletPc.pdf"
        strFolVar(5) = "Pub_CartaIntroductoria.pdf"
        strFolVar(6) = "Pub_ListaDeProyectos.pdf"
        strFolVar(7) = "Pub_SistemasJalsanixErp.pdf"
        strFolVar(8) = "Pub_SistemasJalsanix.pdf"
        strFolVar(9) = "Pub_JalsanixLaMejorSolución.pdf"
        strFolVar(10) = "Pub_JalsanixErpAreas.pdf"
        strFolVar(11) = "Pub_JalsanixErpCaracteristicas.pdf"
        strFolVar(12) = "Pub_JalsanixErpProyectos.pdf"
        strFolVar(13) = "Pub_JalsanixErpSolucion.pdf"

        strFolErp(1) = "Pub_SolucionJalsanixErp_Solucion.pdf"
        strFolErp(2) = "Pub_SolucionJalsanixErp_ChequesPoliza.pdf"
        strFolErp(3) = "Pub_SolucionJalsanixErp_Compras.pdf"
        strFolErp(4) = "Pub_SolucionJalsanixErp_CostoDeVentas.pdf"
        strFolErp(5) = "Pub_SolucionJalsanixErp_CuentasPorCobrar.pdf"
        strFolErp(6) = "Pub_SolucionJalsanixErp_CuentasPorPagar.pdf"
        strFolErp(7) = "Pub_SolucionJalsanixErp_Facturacion.pdf"
        strFolErp(8) = "Pub_SolucionJalsanixErp_Nomina.pdf"
        strFolErp(9) = "Pub_SolucionJalsanixErp_VentasPos.pdf"

    End Sub

    Private Sub EscucharToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscucharToolStripButton.Click
        ' The wait cursor covers only the launch, since Escucha_Musica does not wait for the
        ' player.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Must be the spaced name the installer leaves on disk after its rename.
        strDocumento = "01 01 Pista 1.mp3"
        Escucha_Musica()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Reuses the document path for the music file. strDocumento is the name on the server,
    ''' strDocumento2 the local name, and status "2" places it in modPathPps.
    ''' </summary>
    Private Sub InstalarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstalarToolStripButton.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        strDocumento = "0101Pista1.mp3"
        strDocumento2 = "01 01 Pista 1.mp3"
        strPathDoc = strPathFsPps2
        strStatus = "2"
        ' bolMusica is raised only for this one call, so later document requests delete and keep
        ' files under their own names.
        bolMusica = True
        Proc_ExhibirDocumento()
        bolMusica = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

End Class
