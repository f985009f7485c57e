Imports System.Reflection

''' <summary>
''' Answers, in turn, the modal dialogs that the program opens, so that no test waits on one: with
''' the answers given, then OK. Vistos keeps each one's message (a message box) or its caption and
''' its controls' texts (a form); AlVer runs with that text before the dialog is answered.
''' </summary>
Friend Class Dialogos
    Implements IDisposable
    Public ReadOnly Vistos As New List(Of String)
    Public AlVer As Action(Of String)
    Private ReadOnly respuestas As Queue(Of DialogResult)
    Private WithEvents reloj As New Timer With {.Interval = 50}

    Public Sub New(ParamArray respuestas() As DialogResult)
        Me.respuestas = New Queue(Of DialogResult)(respuestas)
        reloj.Start()
    End Sub

    Private Sub reloj_Tick(sender As Object, e As EventArgs) Handles reloj.Tick
        For Each dialogo As Form In Application.OpenForms
            If dialogo.Modal AndAlso dialogo.Visible Then
                Dim mensaje As FieldInfo = dialogo.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim texto As String
                If mensaje IsNot Nothing Then
                    texto = mensaje.GetValue(dialogo)
                Else
                    texto = dialogo.Text & ":"
                    For Each c As Control In dialogo.Controls
                        texto &= " " & c.Text
                    Next
                End If
                Vistos.Add(texto)
                AlVer?.Invoke(texto)
                dialogo.DialogResult = If(respuestas.Count > 0, respuestas.Dequeue(), DialogResult.OK)
                Return
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
    End Sub
End Class
