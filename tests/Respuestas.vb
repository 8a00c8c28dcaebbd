Imports System.Reflection

''' <summary>
''' Answers the modal dialogs a job opens. A timer on the test's thread finds each new modal form:
''' a message box is recorded ("caption|text") and closed with the next planned answer (OK when
''' none is left); any other dialog is recorded by its name and handed to Atender, then closed.
''' </summary>
Public Class Respuestas
    Implements IDisposable

    Public ReadOnly Vistos As New List(Of String)
    Public Atender As Action(Of Form)
    Private ReadOnly colRespuestas As Queue(Of DialogResult)
    Private ReadOnly colAtendidos As New HashSet(Of Form)
    Private WithEvents tmrBuscar As New Timer With {.Interval = 40}

    Public Sub New(ByVal ParamArray Respuestas() As DialogResult)
        colRespuestas = New Queue(Of DialogResult)(Respuestas)
        tmrBuscar.Start()
    End Sub

    Public ReadOnly Property Mensajes As String
        Get
            Return String.Join(vbLf, Vistos)
        End Get
    End Property

    Private Sub tmrBuscar_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrBuscar.Tick
        ' Only the topmost dialog is answered: a dialog may open another from its Load.
        Dim frmDialogo As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(frmAbierta) frmAbierta.Modal AndAlso frmAbierta.Visible)
        If frmDialogo Is Nothing OrElse colAtendidos.Contains(frmDialogo) Then Exit Sub
        colAtendidos.Add(frmDialogo)
        Dim fldTexto As FieldInfo = frmDialogo.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If fldTexto IsNot Nothing Then
            Vistos.Add(frmDialogo.Text & "|" & CStr(fldTexto.GetValue(frmDialogo)))
            frmDialogo.DialogResult = If(colRespuestas.Count > 0, colRespuestas.Dequeue(), DialogResult.OK)
        Else
            Vistos.Add(frmDialogo.Name)
            ' Mono does not run a timer's Tick again while one is running: a fresh timer answers
            ' the dialogs that Atender opens.
            Dim tmrAnterior As Timer = tmrBuscar
            tmrBuscar = New Timer With {.Interval = 40}
            tmrBuscar.Start()
            tmrAnterior.Stop()
            Try
                If Atender IsNot Nothing Then Atender(frmDialogo)
            Catch ex As Exception
                Vistos.Add(ex.ToString())
            Finally
                If frmDialogo.Visible Then frmDialogo.Close()
            End Try
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrBuscar.Dispose()
    End Sub
End Class
