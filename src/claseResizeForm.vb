''' <summary>
''' Fits a form designed for one screen size to the current screen, and the grid in mGrd to the
''' same proportion.
''' </summary>
Public Class claseResizeForm
    Private sngX As Single = 1
    Private sngY As Single = 1

    Public Sub ResizeForm(ByVal frmForma As Form, ByVal intAncho As Integer, ByVal intAlto As Integer)
        sngX = Screen.PrimaryScreen.Bounds.Width / intAncho
        sngY = Screen.PrimaryScreen.Bounds.Height / intAlto
        frmForma.Scale(New SizeF(sngX, sngY))
    End Sub

    Public Sub ResizeGrid()
        For Each tbsEstilo As DataGridTableStyle In mGrd.TableStyles
            For Each colColumna As DataGridColumnStyle In tbsEstilo.GridColumnStyles
                colColumna.Width = CInt(colColumna.Width * sngX)
            Next
        Next
    End Sub
End Class
