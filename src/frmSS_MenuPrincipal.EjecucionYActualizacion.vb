Imports dllActualizaSsDat.BdSistema
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmSS_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The methods below pass data through these form fields rather than parameters. For example,
    ''' strCve must be filled before Leer_Autsp or Actualizar_VerAut, and strDes, set by Traer_Sft,
    ''' is what Instalar_Version and Proceso_Actualizacion test afterwards.
    ''' </summary>
    Private claLeerSSkey As claseLeerSSkey
    Private strClaveLicencia As String
    Private strDatos As String
    Private cmdDatos As System.Data.SqlClient.SqlCommand
    Private cnnBDAut As System.Data.SqlClient.SqlConnection
    Private strPathLicSie As String
    Private strSftMsi As String
    Private dapLic As System.Data.SqlClient.SqlDataAdapter
    Private cmdLic As System.Data.SqlClient.SqlCommand
    Private darLic As System.Data.SqlClient.SqlDataReader
    Private strLic As String
    Private strVerFecSs As String
    Private strVerFecPc As String
    Private strPrg As String
    Private ZipForge1 As ComponentAce.Compression.ZipForge.ZipForge
    Private strZip As String
    Private bolErrTransf As Boolean
    Private strPathSs() As String
    Private strPathSis2() As String
    Private strSis() As String
    Private strSft() As String
    Private intDias As Integer
    Private strTem As String
    Private strActSft As String
    Private strAutsp As String
    Private strLicencia As String
    Private ctrlSis() As Windows.Forms.Button
    Private strSftNet() As String
    Private intMaxSistemas As Integer
    Private intJ As Integer
    Private Respuesta
    Private proProc As System.Diagnostics.Process
    Private datHoy As Date
    Private datAnt As Date
    Private datAct As Date
    Private strFecHoy As String
    Private strFecPc As String
    Private strFecSs As String
    Private strCveCli As String
    Private strLicPc As String
    Private strSftAct As String
    Private strSta As String
    Private strSistemaAnt As String
    Private intDia As Integer
    Private strVerNumPc As String
    Private strVerNumSs As String
    Private strAutSs As String
    Private strCve As String
    Private strCveLicSie As String
    Private strCveLicPc As String
    Private strNumSis As String
    Private strVerAut As String
    Private datFecAut As DateTime
    Private FuncCls As EncDecMD5
    Private objStreamReader As StreamReader
    Private objDesencriptado As Object
    Private strFue1 As String
    Private strDes1 As String

    ''' <summary>
    ''' Launches the selected system (strSistema, index intSis). When bolMineLio is True it jumps
    ''' straight to the launch. Otherwise, only if PruebaConexion_BDAut returns an empty string, it
    ''' checks that the utility programs and folders exist, offers to install a missing program and
    ''' compares installed and server versions first. Any other return value skips these checks and
    ''' launches directly.
    ''' </summary>
    Private Sub Ejecutar_sistema()
        Dim frmSS_InstalarVersion As frmSS_InstalarVersion
        strMensaje = "Aplicación no instalada "
        If bolMineLio = True Then
            GoTo Ok
        End If
        ' Reset so the day difference shown in the version messages starts from zero for this
        ' launch.
        intDias = 0
        If PruebaConexion_BDAut("", "", "") = "" Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            strPrg = strPF + "\Utilerias JALSANIX\Utilerias de Base de Datos SQL\SieIbd.exe"
            If System.IO.File.Exists(strPrg) = False Then
                MessageBox.Show("No tiene instalado Utilerias de Base de Datos SQL.", "Utilerias no instaladas...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            strPrg = strPF + "\Utilerias JALSANIX\Autorizar Licencia\SieKey.exe"
            If System.IO.File.Exists(strPrg) = False Then
                MessageBox.Show("No tiene instalada la utileria Autoriza Licencia.", "Autoriza Licencia no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If System.IO.Directory.Exists(strPathDocs) = False Then
                MessageBox.Show("No tiene instalado JalsanixDocs.", "JalsanixDocs no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If System.IO.Directory.Exists(modPathLics) = False Then
                MessageBox.Show("No tiene instalado JalsanixLics.", "JalsanixLics no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Full path of the chosen program: strPF, the system's subfolder and its executable
            ' name, both looked up by intSis.
            strPrg = strPF + strPathSis2(intSis) + "\" + strSis(intSis)
            If System.IO.File.Exists(strPrg) = False Then
                Respuesta = MessageBox.Show("No tiene instalado este software." + Chr(13) + "Desea instalar el software?" + Chr(13) + "Confirmar...", "Instalar software...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
                Select Case Respuesta
                    Case Is = vbYes
                        ' strSistema is saved and restored around the install so the launch at Ok
                        ' uses the value it had before Instalar_Software ran.
                        strSistemaAnt = strSistema
                        Instalar_Software()
                        strSistema = strSistemaAnt
                    Case Else
                        Exit Sub
                End Select
            Else
                ' The version check runs only when modActSft is "0"; any other value goes straight
                ' to the launch.
                If modActSft = "0" Then ' Si no es WebService
                    Select Case intSis
                        Case Is <> 45
                            Verificar_Version() ' Versión en Pc contra versión en Jalsanix
                            Cursor.Current = Cursors.Default
                            ' Versions are compared as strings for inequality, not order, so any
                            ' difference in either direction offers the update.
                            If strVerNumPc <> strVerNumSs Then
                                Respuesta = MessageBox.Show("Hay una nueva versión de software disponible." + Chr(13) + strVerFecPc + "  " + strVerNumPc + "  Versión en su Pc" + Chr(13) + strVerFecSs + "  " + strVerNumSs + "  Versión en el servidor Jalsanix" + Chr(13) + intDias.ToString + " dias de diferencia." + Chr(13) + Chr(13) + "Desea actualizar el software?" + Chr(13) + "Confirmar...", "Nueva versión de software...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)

                                ' frmSS_InstalarVersion reads its data from these shared m
                                ' variables, so they must be set before ShowDialog. Its answer
                                ' comes back in mRsp, and only mRsp = 1 starts
                                ' Actualizar_Software, whatever was chosen in the message box
                                ' above.
                                mVsvr = strVerNumSs ' frmSS_InstalarVersion
                                mVpc = strVerNumPc ' frmSS_InstalarVersion
                                mFsvr = strVerFecSs ' frmSS_InstalarVersion
                                mFpc = strVerFecPc ' frmSS_InstalarVersion
                                mDias = intDias.ToString ' frmSS_InstalarVersion
                                mSis = intSis ' frmSS_InstalarVersion
                                mNomSis = strSftNet(intSis).ToString ' frmSS_InstalarVersion
                                mTip = 0 ' frmSS_InstalarVersion

                                frmSS_InstalarVersion = New frmSS_InstalarVersion
                                frmSS_InstalarVersion.ShowDialog()

                                If mRsp = 1 Then
                                    strSistemaAnt = strSistema
                                    Actualizar_Software()
                                    strSistema = strSistemaAnt
                                End If
                            End If
                        ' System 45 gets the same comparison and fills the same shared values, but
                        ' only tells the user to request the update. No dialog is shown, nothing
                        ' is installed and the answer in Respuesta is not used.
                        Case Is = 45 'WebService
                            Verificar_Version() ' Versión en Pc contra versión en Jalsanix
                            Cursor.Current = Cursors.Default
                            If strVerNumPc <> strVerNumSs Then
                                Respuesta = MessageBox.Show("Hay una nueva versión de software disponible." + Chr(13) + strVerFecPc + "  " + strVerNumPc + "  Versión en su Pc" + Chr(13) + strVerFecSs + "  " + strVerNumSs + "  Versión en el servidor Jalsanix" + Chr(13) + intDias.ToString + " dias de diferencia." + Chr(13) + Chr(13) + "Solicite a Jalsanix la actualización" + Chr(13), "Nueva versión de software...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
                                mVsvr = strVerNumSs ' frmSS_InstalarVersion
                                mVpc = strVerNumPc ' frmSS_InstalarVersion
                                mFsvr = strVerFecSs ' frmSS_InstalarVersion
                                mFpc = strVerFecPc ' frmSS_InstalarVersion
                                mDias = intDias.ToString ' frmSS_InstalarVersion
                                mSis = intSis ' frmSS_InstalarVersion
                                mNomSis = strSftNet(intSis).ToString ' frmSS_InstalarVersion
                                mTip = 0 ' frmSS_InstalarVersion
                            End If
                    End Select
                End If
            End If
        End If
' Reached from the bolMineLio jump, after all checks, or after an install or update; any exception
' from starting the process is shown with strMensaje appended.
Ok:
        Try
            If intSis = 45 Then
                ' Trim on a Nothing string throws, and the Catch turns that into an empty server
                ' name. For example, key ABC123 with modSvrSql "  SRV1 " gives the argument line
                ' "ABC123 SRV1".
                Try
                    modSvrSql = modSvrSql.Trim()
                Catch
                    modSvrSql = ""
                End Try
                proProc = New System.Diagnostics.Process
                proProc.StartInfo.FileName = strSistema
                proProc.StartInfo.Arguments = modClaveLicencia + " " + modSvrSql
                proProc.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
                proProc.Start()
                ' Close only frees this Process object's handle; the started program keeps running
                ' and is not waited for.
                proProc.Close()
            Else
                proProc = New System.Diagnostics.Process
                proProc.StartInfo.FileName = strSistema
                proProc.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
                proProc.Start()
                proProc.Close()
            End If
            Exit Sub
        Catch ex5 As Exception
            MessageBox.Show(ex5.Message.ToString + Chr(13) + strMensaje, "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Only builds the image file paths under modPathImag; it does not check that the files exist.
    ''' </summary>
    Private Sub Carga_ParametrosImagenes()
        modLogoChico = modPathImag + "\Jalsanix1x.png"
        modLogoGrande = modPathImag + "\Jalsanix1.png"
        modLogoSolo = modPathImag + "\Jalsanix6.jpg"
        modLogoJalsanix = modPathImag + "\Jalsanix4.jpg"
        modJalsanixNet = modPathImag + "\JalsanixNet.png"
    End Sub

    ''' <summary>
    ''' strAutorizaciones is copied from modAutorizaciones after the LeerSSkey call, so the order of
    ''' these lines matters; Activar_sistemas then reads strAutorizaciones.
    ''' </summary>
    Private Sub Leer_Licencia_SSkey()
        strClaveLicencia = modClaveLicencia
        claLeerSSkey.LeerSSkey()
        strAutorizaciones = modAutorizaciones
        modAccBD2 = modCnx ' frmSS_MenuPrincipal
    End Sub

    ''' <summary>
    ''' strAutorizaciones holds one flag character per system, at the position equal to the system
    ''' number. For example, "101" enables button 1, disables 2 and enables 3. A position past the
    ''' string's end gives "" from Mid and so disables. Only systems 1-33, 45-47 and 49 are touched;
    ''' other buttons keep their state.
    ''' </summary>
    Private Sub Activar_sistemas()
        For intJ = 1 To intMaxSistemas
            If Mid(strAutorizaciones, intJ, 1) = "1" Then
                Select Case intJ
                    Case 1 To 33, 45 To 47, 49
                        ctrlSis(intJ).Enabled = True
                End Select
            Else
                Select Case intJ
                    Case 1 To 33, 45 To 47, 49
                        ctrlSis(intJ).Enabled = False
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one AutAct history row for the current update attempt from the fields that
    ''' Asigna_Campos and the status code fill. The INSERT has no column list, so the value order
    ''' must match the table's column order. It also rebuilds strCve (licence key + PC licence +
    ''' two-digit system number, e.g. intSis 7 gives "07"), but the row stores only strCveCli +
    ''' strLicPc as its last value.
    ''' </summary>
    Private Sub Grabar_Act()
        strCveLicSie = strClaveLicencia
        strCveLicPc = mLicAutPc
        strNumSis = StrDup(2 - Len(intSis.ToString.Trim), "0") + intSis.ToString.Trim
        strCve = strCveLicSie + strCveLicPc + strNumSis
        ' Overwrites the date-only strFecHoy from Asigna_Campos with a date and time in yyyyMMdd
        ' HH:mm:ss form.
        strFecHoy = Format(Now, "yyyyMMdd HH:mm:ss").ToString
        strLic = "INSERT INTO AutAct VALUES (" + PreparaStr(strFecHoy) + "," +
                                                PreparaStr(strCveCli) + "," +
                                                PreparaStr(strLicPc) + "," +
                                                PreparaStr(strSftAct) + "," +
                                                PreparaStr(strFecPc) + "," +
                                                PreparaStr(strFecSs) + "," +
                                                PreparaStr(CStr(intDia)) + "," +
                                                PreparaStr(strSta) + "," +
                                                PreparaStr(strVerNumPc) + "," +
                                                PreparaStr(strVerNumSs) + "," +
                                                PreparaStr(strCveCli + strLicPc) + ")"
        ' The command is attached to dapLic, but the statement actually runs through
        ' Actualiza_datos via strDatos.
        dapLic.InsertCommand = New SqlClient.SqlCommand(strLic, cnnBDAut)
        strDatos = strLic
        Actualiza_datos()
    End Sub

    ''' <summary>
    ''' Stores the server version and its date (yyyyMMdd) as the authorised version on the AutAut
    ''' row keyed by strCve, which the caller sets first.
    ''' </summary>
    Private Sub Actualizar_VerAut()
        strLic = "UPDATE AutAut SET AutAut_VerAut = " + PreparaStr(strVerAut) +
                                " ,AutAut_FecAut = " + PreparaStr(Format(datFecAut.Date, "yyyyMMdd").ToString) +
                                " WHERE AutAut_Cve = " + PreparaStr(strCve)
        dapLic.InsertCommand = New SqlClient.SqlCommand(strLic, cnnBDAut)
        strDatos = strLic
        Actualiza_datos()
    End Sub

    ''' <summary>
    ''' Prepares the AutAct values. Version dates are parsed with CDate, and a date string that
    ''' cannot be converted is replaced by today, so the yyyyMMdd fields are always filled; the day
    ''' count is copied from intDias.
    ''' </summary>
    Private Sub Asigna_Campos()
        datHoy = (Today()).Date
        Try
            datAnt = CDate(strVerFecPc)
        Catch ex6 As Exception
            datAnt = (Today()).Date
        End Try
        Try
            datAct = CDate(strVerFecSs)
        Catch ex6 As Exception
            datAct = (Today()).Date
        End Try
        strFecHoy = Format(datHoy, "yyyyMMdd").ToString
        strCveCli = strClaveLicencia
        strLicPc = mLicAutPc
        strSftAct = strSft(intSis)
        strFecPc = Format(datAnt, "yyyyMMdd").ToString
        strFecSs = Format(datAct, "yyyyMMdd").ToString
        intDia = intDias
    End Sub

    ''' <summary>
    ''' Runs strDatos as a non-query on a freshly opened cnnBDAut. Any failure, connection errors
    ''' included, is caught and dropped without a message, so callers cannot tell a failed write
    ''' from a successful one. The Finally block still closes the connection after Exit Sub.
    ''' </summary>
    Private Sub Actualiza_datos()
        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDAut)
            cmdDatos.ExecuteNonQuery()
        Catch ex4 As Exception
            Exit Sub
        Finally
            If cmdDatos IsNot Nothing Then cmdDatos.Dispose()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the PC licence file SS&lt;key&gt;.key under modPathLics, decrypts its first line and
    ''' takes the 6 characters starting at position 710 as mLicAutPc; a line shorter than 710
    ''' characters yields an empty value. On any error a message is shown and mLicAutPc keeps
    ''' whatever it held.
    ''' </summary>
    Private Sub Leer_LicenciaPc()
        strClaveLicencia = modClaveLicencia
        strLicencia = modPathLics + "\" + "SS" + strClaveLicencia + ".key"
        Try
            objStreamReader = New StreamReader(strLicencia)
            strLinea = objStreamReader.ReadLine()
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString()
            mLicAutPc = Mid(strLinea, 710, 6).Trim
            objStreamReader.Close()
        Catch ex15 As Exception
            MessageBox.Show("Error al leer licencia sskey:" & Err().Number & " " & Err().Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Updates an installed system: it backs up the executable, downloads and runs the package,
    ''' deletes the package and checks that the executable exists. If the download or the final
    ''' check fails, the backup is copied back over the executable. strSta ends as "2" on failure or
    ''' "0" on success, for Grabar_Act.
    ''' </summary>
    Private Sub Proceso_Actualizacion()
        strPath = strPF + strPathSis2(intSis)
        ' Changing the current directory lets the bare file names in strFue and strDes refer to
        ' files in the system's folder.
        ChDir(strPath)
        Try
            strFue = strSis(intSis)
            ' The backup name keeps the first 6 characters of the executable name (7 for system
            ' 25) plus .bak, so Abcdef.exe becomes Abcdef.bak; copy errors are ignored.
            If intSis = 25 Then
                strDes = Mid(strSis(intSis), 1, 7) + ".bak"
            Else
                strDes = Mid(strSis(intSis), 1, 6) + ".bak"
            End If
            Try
                FileCopy(strFue, strDes)
            Catch error6 As Exception
            End Try
        Catch error6 As Exception
        End Try
        ' The backup name is kept here because Traer_Sft reassigns strDes to the downloaded
        ' package path.
        Dim strBak As String = strDes
        Traer_Sft()
        If IO.File.Exists(strDes) = False Then
            bolErrTransf = True
        Else
            Instalar_Msi()
            ' For system 45 the package is also copied into a subfolder of strPathDocs; this has
            ' to happen before Kill below deletes that same file.
            If intSis = 45 Then
                strFue1 = strPathDocs + "\" + strSftMsi
                If IO.File.Exists(strFue1) = True Then
                    strDes1 = strPathDocs + "\" + "Pdv" + "\" + "Instalador" + "\" + strSftMsi
                    Try
                        FileCopy(strFue1, strDes1)
                    Catch error14 As Exception
                    End Try
                End If
            End If
            Try
                Kill(strDes)
            Catch error13 As Exception
            End Try
            strFue = strSis(intSis)
            If IO.File.Exists(strPath + "\" + strFue) = False Then
                bolErrTransf = True
            Else
                Leer_VersionPc()
                Leer_Dias()
                bolErrTransf = False ' Es la bandera de error
            End If
        End If
        If bolErrTransf = True Then ' Se presentó un error
            MessageBox.Show("No hay conexión por internet, o" + Chr(13) +
                            "El servidor Jalsanix no está disponible." + Chr(13) + Chr(13) +
                            "El sistema restaurará la versión anterior.", "Error al actualizar...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The directory is set again so the relative executable name resolves in the system's
            ' folder during the restore.
            strPath = strPF + strPathSis2(intSis)
            ChDir(strPath)
            Try
                FileCopy(strBak, strSis(intSis))
            Catch error13 As Exception
            End Try
        End If
        If bolErrTransf = True Then
            Asigna_Campos() ' Asigna los valores a las propiedades.
            strSta = "2"
        Else ' No hubo error en la transferencia de archivos
            Asigna_Campos() ' Asigna los valores a las propiedades.
            strSta = "0"
        End If
    End Sub

    ''' <summary>
    ''' Installs a system that is not yet present. The three reads fill the licence key, the PC
    ''' licence and the server flags. When the licence row's flag strActSft is "1" it installs at
    ''' once; otherwise the per-system AutAut row keyed by strCve must have flag "1".
    ''' </summary>
    Private Sub Instalar_Software()
        Leer_LicenciaTemporal()
        Leer_LicenciaPc()
        ' Leer_Licencia looks up strClaveLicencia + mLicAutPc, so it must run after the two file
        ' reads that fill them.
        Leer_Licencia()
        If strActSft = "1" Then
            Instalar_Version()
        Else
            strCveLicSie = strClaveLicencia
            strCveLicPc = mLicAutPc
            strNumSis = StrDup(2 - Len(intSis.ToString.Trim), "0") + intSis.ToString.Trim
            strCve = strCveLicSie + strCveLicPc + strNumSis
            Leer_Autsp()
            If strAutsp = "1" Then
                Instalar_Version()
            Else
                Beep()
                Mensaje_NoAutorizado()
                GoTo Otro
            End If
        End If
Otro:
    End Sub

    ''' <summary>
    ''' Uses the same authorisation gate as Instalar_Software, but Grabar_Act records every attempt
    ''' with strSta "0" (updated), "1" (not authorised) or "2" (transfer failed). Only "0" also
    ''' moves the authorised version in AutAut to the server version.
    ''' </summary>
    Private Sub Actualizar_Software()
        Leer_LicenciaTemporal()
        Leer_LicenciaPc()
        Leer_Licencia()
        If strActSft = "1" Then
            Proceso_Actualizacion()
        Else
            strCveLicSie = strClaveLicencia
            strCveLicPc = mLicAutPc
            strNumSis = StrDup(2 - Len(intSis.ToString.Trim), "0") + intSis.ToString.Trim
            strCve = strCveLicSie + strCveLicPc + strNumSis
            Leer_Autsp()
            If strAutsp = "1" Then
                Proceso_Actualizacion()
            Else
                Beep()
                Mensaje_NoAutorizadoActualizar()
                Asigna_Campos()
                strSta = "1"
            End If
        End If

        Grabar_Act() ' Graba los Datos de Versiones, Cliente, Fechas, etc.

        If strSta = "0" Then
            strCveLicSie = strClaveLicencia
            strCveLicPc = mLicAutPc
            strNumSis = StrDup(2 - Len(intSis.ToString.Trim), "0") + intSis.ToString.Trim
            ' datFecAut takes the server version date, which Actualizar_VerAut stores as the
            ' authorisation date.
            datFecAut = CDate(strVerFecSs)
            strCve = strCveLicSie + strCveLicPc + strNumSis
            strVerAut = strVerNumSs
            Actualizar_VerAut()
        End If
    End Sub

    ''' <summary>
    ''' Downloads and runs the package for a fresh install. Success is judged by the package file
    ''' existing at strDes after Traer_Sft, and the package is deleted once the installer has
    ''' exited.
    ''' </summary>
    Private Sub Instalar_Version()
        Traer_Sft()
        If IO.File.Exists(strDes) = True Then
            bolErrTransf = False
            Instalar_Msi()
            Try
                Kill(strDes)
            Catch error6 As Exception
            End Try
        Else ' Se presentó un error de conexión
            bolErrTransf = True
        End If
        If bolErrTransf = True Then
            Beep()
            MessageBox.Show("No hay conexión por internet, o" + Chr(13) +
                            "El servidor Jalsanix no está disponible." + Chr(13) +
                            Chr(13), "Software no instalado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GoTo Otro
        End If
Otro:
    End Sub

    ''' <summary>
    ''' Reads the per-system flag from column index 8 of the AutAut row whose key equals strCve. It
    ''' stays "0" when no row matches, when the column is NULL or not a string, or when the query
    ''' fails, which also shows the error.
    ''' </summary>
    Private Sub Leer_Autsp()
        strAutsp = "0"
        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()
            strLic = "SELECT * FROM AutAut WHERE AutAut_Cve = " + PreparaStr(strCve)
            cmdLic = New SqlClient.SqlCommand(strLic, cnnBDAut)
            dapLic.SelectCommand = New SqlClient.SqlCommand(strLic, cnnBDAut)
            darLic = cmdLic.ExecuteReader
            If darLic.HasRows = True Then
                If darLic.Read Then
                    Try
                        strAutsp = darLic.GetString(8).Trim
                    Catch ex7 As Exception
                        strAutsp = "0"
                    End Try
                End If
            End If
            Exit Sub
        Catch ex7 As Exception
            MessageBox.Show(ex7.Message.ToString)
            Exit Sub
        Finally
            If cmdLic IsNot Nothing Then cmdLic.Dispose()
            dapLic.Dispose()
            If darLic IsNot Nothing Then darLic.Close()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Starts the downloaded package with the /passive argument and blocks until it exits, so
    ''' callers delete the package and check the executable only after the installer has finished.
    ''' </summary>
    Private Sub Instalar_Msi()
        Try
            proProc = New System.Diagnostics.Process
            proProc.StartInfo.FileName = strPathDocs + "\" + strSftMsi
            proProc.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
            proProc.StartInfo.Arguments = "/passive"
            proProc.Start()
            proProc.WaitForExit()
            proProc.Close()
        Catch ex5 As Exception
            MessageBox.Show(ex5.Message.ToString + Chr(13) + strMensaje, "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads from mPathUrl + the system's server path + strSftMsi to a fixed file under
    ''' strPathDocs, with credentials, progress UI shown, a 5000 ms timeout and overwrite on. Any
    ''' exception, a user cancel included, sets bolErrTransf True.
    ''' </summary>
    Private Sub Traer_Sft()
        strFue = mPathUrl + strPathSs(intSis) + strSftMsi
        strDes = strPathDocs + "\" + strSftMsi
        Try
            My.Computer.Network.DownloadFile(strFue, strDes, mPswUsr, mPswSft, True, 5000, True, FileIO.UICancelOption.ThrowException)
            bolErrTransf = False
        Catch ex4 As Exception
            bolErrTransf = True
        End Try
    End Sub

    ''' <summary>
    ''' Extracts only the system's executable from a zip in its folder; the zip name follows the
    ''' same 6- or 7-character rule as the backups. The Finally block closes the archive even after
    ''' an error.
    ''' </summary>
    Private Sub Descompactar_Prg()
        strTem = strPF + strPathSis2(intSis)
        ChDir(strTem)
        If intSis = 25 Then
            strZip = strPF + strPathSis2(intSis) + "\" + Mid(strSis(intSis), 1, 7) + ".zip"
        Else
            strZip = strPF + strPathSis2(intSis) + "\" + Mid(strSis(intSis), 1, 6) + ".zip"
        End If

        Try
            ZipForge1.FileName = strZip
            ZipForge1.OpenArchive(System.IO.FileMode.Open)
            ZipForge1.BaseDir = strTem
            ZipForge1.ExtractFiles(strSis(intSis))
        Catch ex7 As Exception
            MessageBox.Show(ex7.Message.ToString)
            Exit Sub
        Finally
            ZipForge1.CloseArchive()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the licence row keyed by licence key + PC licence: column 13 into strAutSs and column
    ''' 33 into strActSft. A missing row or failed query leaves strActSft as "", and a bad column 33
    ''' gives "0". In each of these cases it is not "1", so callers fall back to the per-system
    ''' check.
    ''' </summary>
    Private Sub Leer_Licencia()
        strAutSs = ""
        strActSft = ""
        Try
            cnnBDAut.ConnectionString = strCnnBDAut
            cnnBDAut.Open()
            strLic = "SELECT * FROM AutLicencias WHERE AutLicencias_Cve = " + PreparaStr(strClaveLicencia + mLicAutPc)
            cmdLic = New SqlClient.SqlCommand(strLic, cnnBDAut)
            dapLic.SelectCommand = New SqlClient.SqlCommand(strLic, cnnBDAut)
            darLic = cmdLic.ExecuteReader
            If darLic.HasRows = True Then
                If darLic.Read Then
                    Try
                        strAutSs = darLic.GetString(13).Trim
                    Catch ex7 As Exception
                        strAutSs = ""
                    End Try
                    Try
                        strActSft = darLic.GetString(33).Trim
                    Catch ex33 As Exception
                        strActSft = "0"
                    End Try
                End If
            End If
            Exit Sub
        Catch ex7 As Exception
            MessageBox.Show(ex7.Message.ToString)
            Exit Sub
        Finally
            If cmdLic IsNot Nothing Then cmdLic.Dispose()
            dapLic.Dispose()
            If darLic IsNot Nothing Then darLic.Close()
            cnnBDAut.Close()
            cnnBDAut.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Decrypts the first line of strPathLicSie: characters 1-6 are the licence key and 7-86 the
    ''' company name. The key is copied into modClaveLicencia, which Leer_LicenciaPc uses next to
    ''' name the PC licence file; mExisteLic records whether the read worked.
    ''' </summary>
    Private Sub Leer_LicenciaTemporal()
        Try
            objStreamReader = New StreamReader(strPathLicSie)
            strLinea = objStreamReader.ReadLine()
            objDesencriptado = FuncCls.DecryptPassword(strLinea)
            strLinea = objDesencriptado.ToString()
            strClaveLicencia = Mid(strLinea, 1, 6).Trim
            modNombreEmpresa = Mid(strLinea, 7, 80).Trim
            modClaveLicencia = strClaveLicencia
            objStreamReader.Close()
            mExisteLic = True
        Catch error2 As Exception
            mExisteLic = False
            If objStreamReader IsNot Nothing Then objStreamReader.Close()
            MessageBox.Show(error2.Message.ToString + Chr(13) +
                            "Licencia temporal.", "Acceso no autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
