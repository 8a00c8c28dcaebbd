' Lists every row of the SegLicencias table in a grid so the user can pick a company, then copies
' that company's key file to a fixed local name. Exhibe_grid fills the grid and the view
' davLicencias. Load then branches on the row count: with none it reports an error and closes,
' with one it picks that row at once, and otherwise it shows the form. A pick by Accept or
' double-click runs Asigna_campos and then Crear_LicenciaTemporal. Results go back through module
' variables (modClaveLicencia, modError, mExisteLic, modStrSort).
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class frmSS_AutorizarEmpresa

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDSeg As New SqlConnection
    Dim dapLicencias As New SqlDataAdapter
    Dim dasLicencias As New DataSet
    Dim cmdLicencias As New SqlCommand
    Dim strLicencias As String
    Dim davLicencias As New DataView

    Dim windir As String
    Dim intMensaje As Integer

    Dim intI As Integer
    ''' <summary>
    ''' The -1 values mean no row or column has been hit yet. strColSort stays empty until the first
    ''' header click.
    ''' </summary>
    Dim intRenglon As Integer = -1
    Dim intCol As Integer = -1
    Dim intColAnt As Integer = -1
    Dim strColSort As String

    Dim strLicenciaTemporal As LicenciaTemporal
    Dim strLicencia As String
    Dim strLicenciaSS As String

    Private Sub frmSS_AutorizarEmpresa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        windir = Environment.GetEnvironmentVariable("windir")

        ' Cleared first so that closing the form without a pick leaves no key from an earlier run.
        modClaveLicencia = ""

        Exhibe_grid()

        ' No rows sets modError and closes. One row is taken without showing the form. Two or more
        ' fall through to the interactive setup below.
        If davLicencias.Count < 1 Then

            intMensaje = 3
            Exhibe_mensaje()
            modError = True

            Me.Close()
            Exit Sub

        ElseIf davLicencias.Count = 1 Then
            Asigna_campos()
            Crear_LicenciaTemporal()
            modError = False
            Me.Close()

            Exit Sub
        End If


        modError = False
        Tool_tips()

        ' Panels 1 to 3 show the server name, SQL server and PC licence held in module variables.
        sbaPrincipal.Panels(1).Text = modNomSvr
        sbaPrincipal.Panels(2).Text = modSvrSql
        sbaPrincipal.Panels(3).Text = mLicPc

        Dim clalogo As claseLogoJalsanix
        Dim redimension As New claseResizeForm
        ' mGrd is assigned before ResizeGrid, which takes no arguments.
        redimension.ResizeForm(Me, mWidth, mHeight)
        mGrd = grdLicencias
        redimension.ResizeGrid()

        Me.CenterToScreen()

        clalogo = New claseLogoJalsanix
        clalogo.clase_ExhibeLogo()
        ' A missing logo or icon is ignored so the form still opens.
        Try
            PicLogo.Image = clalogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Icon = clalogo.clase_icon
        Catch ex As Exception
        End Try

        btnAceptar.Focus()

    End Sub

    ''' <summary>
    ''' This handler runs on both Click and DoubleClick, so a double-click also passes through
    ''' Orden_grid before grdLicencias_DoubleClick closes the form.
    ''' </summary>
    Private Sub grdLicencias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLicencias.DoubleClick, grdLicencias.Click

        Orden_grid()

    End Sub

    Private Sub grdLicencias_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLicencias.DoubleClick

        ' CurrentRowIndex is -1 when the grid has no current row. In that case nothing is assigned
        ' and the form stays open.
        If grdLicencias.CurrentRowIndex <> -1 Then
            Asigna_campos()
            Crear_LicenciaTemporal()
            Me.Close()
        End If

    End Sub

    Private Sub grdLicencias_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLicencias.CurrentCellChanged

        If grdLicencias.CurrentRowIndex <> -1 Then
            ' Highlights the whole row whenever the current cell moves.
            grdLicencias.Select(grdLicencias.CurrentRowIndex)
        End If

    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Asigna_campos()
        Crear_LicenciaTemporal()
        Me.Close()

    End Sub

    Private Sub Asigna_campos()

        ' A DataGrid bound to a DataTable shows its DefaultView, which is davLicencias. So the
        ' grid's row index addresses the same row in the view, even after sorting. Values are
        ' trimmed of padding.
        modClaveLicencia = davLicencias(grdLicencias.CurrentRowIndex).Item("SegLicencias_ClaveLicencia").ToString.Trim
        modNombreEmpresa = davLicencias(grdLicencias.CurrentRowIndex).Item("SegLicencias_NombreFiscal").ToString.Trim
        modCodigo = davLicencias(grdLicencias.CurrentRowIndex).Item("SegLicencias_Codigo").ToString.Trim

    End Sub

    Private Sub Tool_tips()

        ToolTip1.SetToolTip(Me.grdLicencias, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")

    End Sub

    Private Sub Crear_LicenciaTemporal()

        ' Set optimistically; each failed copy resets it to False and shows the exception text.
        mExisteLic = True

        ' modAccBD chooses the source folder. Every code except "010110" builds it from
        ' modPathLics, e.g. "D:\Lics" and key "7" give "D:\Lics\SS7.key".
        Select Case modAccBD
            Case "010010"
                Try
                    strLicenciaSS = modPathLics & "\SS" & modClaveLicencia.ToString & ".key"
                    ' Mid(CurDir, 1, 2) keeps the drive, e.g. "C:" from "C:\App\Bin", so the
                    ' target is "C:\WinLic\SS000000.key" whatever company was chosen.
                    strLicencia = Mid(CurDir, 1, 2) & "\WinLic\SS000000.key"
                    FileCopy(strLicenciaSS, strLicencia)
                Catch ex As Exception
                    mExisteLic = False
                    MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Case "010110"
                Try
                    ' Only this access code reads from the server's c share. For example, server
                    ' "SRV" and key "123" give "\\SRV\c\JalsanixLics\SS123.key".
                    strLicenciaSS = "\\" & modNomSvrSql & "\c\JalsanixLics\SS" & modClaveLicencia & ".key"
                    strLicencia = Mid(CurDir, 1, 2) & "\WinLic\SS000000.key"
                    FileCopy(strLicenciaSS, strLicencia)
                Catch ex As Exception
                    mExisteLic = False
                    MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Case "011010"
                Try
                    strLicenciaSS = modPathLics & "\SS" & modClaveLicencia.ToString & ".key"
                    strLicencia = Mid(CurDir, 1, 2) & "\WinLic\SS000000.key"
                    FileCopy(strLicenciaSS, strLicencia)
                Catch ex As Exception
                    mExisteLic = False
                    MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            Case Else
                Try
                    strLicenciaSS = modPathLics & "\SS" & modClaveLicencia.ToString & ".key"
                    strLicencia = Mid(CurDir, 1, 2) & "\WinLic\SS000000.key"
                    FileCopy(strLicenciaSS, strLicencia)
                Catch ex As Exception
                    mExisteLic = False
                    MessageBox.Show(ex.Message, "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
        End Select

    End Sub

    Private Sub Exhibe_mensaje()

        ' Only message 3 is set anywhere in this form.
        Select Case intMensaje
            Case 1
                MessageBox.Show("Campo sin información", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case 2
                MessageBox.Show("No se permite doble click", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Case 3
                MessageBox.Show("No hay empresas dadas de alta en el sistema ", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select

    End Sub

    Private Sub Orden_grid()

        Dim PtoSelec As Point
        Dim HitSelect As DataGrid.HitTestInfo

        ' The click event carries no coordinates, so the cursor position is converted to grid
        ' coordinates and hit-tested.
        PtoSelec = grdLicencias.PointToClient(Cursor.Position)
        HitSelect = grdLicencias.HitTest(PtoSelec)

        If HitSelect.Type = DataGrid.HitTestType.ColumnHeader Then
            intColAnt = intCol
            intCol = HitSelect.Column

            ' For example, a first header click on column 2 gives Asc. A second click on column 2
            ' gives Desc, and a third gives Asc again. A click on column 0 after that restarts at
            ' Asc.
            If strColSort = "" Then
                strColSort = "Asc"
            Else
                If intColAnt = intCol Then

                    If strColSort = "Desc" Then
                        strColSort = "Asc"
                    Else
                        strColSort = "Desc"
                    End If

                Else
                    strColSort = "Asc"
                End If
            End If

            intCol = HitSelect.Column
            ' Builds a sort string from the mapped column name, e.g. "SegLicencias_Codigo Desc".
            ' It needs a table style at index 0 whose columns match the grid. The string is stored
            ' in modStrSort only; this form does not apply it to davLicencias.
            modStrSort = grdLicencias.TableStyles.Item(0).GridColumnStyles(intCol).MappingName & " " & strColSort
        End If

        ' Runs after any click, header or cell, so the current row stays highlighted.
        intRenglon = grdLicencias.CurrentRowIndex
        If intRenglon <> -1 Then
            grdLicencias.Select(intRenglon)
        End If

    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDSeg.ConnectionString = modstrCnnBDSEG
            cnnBDSeg.Open()

            ' Loads all columns and rows with no filter. Load's count test therefore counts every
            ' company.
            strLicencias = "SELECT * FROM SegLicencias"
            dapLicencias = New SqlDataAdapter(strLicencias, cnnBDSeg)
            dasLicencias = New DataSet
            dapLicencias.Fill(dasLicencias, "SegLicencias")

            If Not dasLicencias Is Nothing Then
                grdLicencias.DataSource = dasLicencias.Tables("SegLicencias")
                davLicencias = dasLicencias.Tables("SegLicencias").DefaultView
                If grdLicencias.CurrentRowIndex <> -1 Then
                    grdLicencias.Select(0)
                End If

            End If

        Catch ex As Exception
            ' The error is reported through the legacy Err object rather than ex.
            MessageBox.Show("Error al exhibir grid:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is closed and disposed whether the fill succeeded or failed.
            dapLicencias.Dispose()
            dasLicencias.Dispose()
            cnnBDSeg.Close()
            cnnBDSeg.Dispose()
        End Try
    End Sub

End Class
