Imports System.IO
Imports PruebaSAT_VB.stageTimbrado

Public Class Form1

    ''' <summary>
    ''' Sends the loaded request text to the stamping service, using the user and password from
    ''' My.Settings, and shows either the first child element of a valid reply or the whole reply
    ''' when it is not valid.
    ''' </summary>
    Private Sub uxEnviarSolicitudButton_Click(sender As Object, e As EventArgs) Handles uxEnviarSolicitudButton.Click
        Dim ws As wsTimbradoSoapClient = Nothing
        Try
            ws = New wsTimbradoSoapClient()
            ws.Open()
            ' The file text is trimmed before sending, and the call blocks the form until the
            ' service answers.
            Dim respuesta As XElement = ws.obtenerTimbrado(uxContenidoSolicitudTextBox.Text.Trim(), My.Settings.usuario, My.Settings.password)
            ' Closing here releases the channel before the reply is parsed, so a parsing error
            ' afterwards does not leave the connection open.
            ws.Close()

            ' A reply without the esValido attribute, or with a value CBool cannot convert, throws
            ' and ends in the error box below.
            If CBool(respuesta.Attribute("esValido").Value) Then
                ' First throws when the reply has no child element.
                Dim comprobante As XElement = respuesta.Elements.First()
                uxRespuestaSolicitudTextBox.Text = comprobante.ToString()
            Else
                ' If the reply has no errores element, Element returns Nothing and the call to
                ' Nodes throws, which ends in the error box.
                Dim errores As IEnumerable(Of XNode) = respuesta.Element("errores").Nodes()
                Dim mensajesError As String = String.Empty
                For Each nodoError As XNode In errores
                    mensajesError += nodoError.ToString()
                Next

                ' On an invalid reply the whole element is shown, so the errors appear inside the
                ' full response.
                uxRespuestaSolicitudTextBox.Text = respuesta.ToString()
            End If
        Catch ex As Exception
            ' ws is still Nothing when the constructor itself fails; otherwise Abort tears down
            ' the channel without the graceful exchange that Close attempts.
            If ws IsNot Nothing Then ws.Abort()
            ' The message shows a newline, the exception text, another newline and then the stack
            ' trace.
            MessageBox.Show(String.Format("Error al enviar la solicitud: {0}{1}{0}{2}", Environment.NewLine, ex.Message, ex.StackTrace), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub uxSolicitudOpenFileDialog_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles uxSolicitudOpenFileDialog.FileOk

    End Sub

    Private Sub uxCancelacionOpenFileDialog_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles uxCancelacionOpenFileDialog.FileOk

    End Sub

    ''' <summary>
    ''' Choosing Cancel in the dialog leaves both the path and the content boxes unchanged.
    ''' </summary>
    Private Sub uxCargarSolicitudButton_Click(sender As Object, e As EventArgs) Handles uxCargarSolicitudButton.Click
        If uxSolicitudOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            uxRutaArchivoSolicitudTextBox.Text = uxSolicitudOpenFileDialog.FileName
            ' StreamReader reads as UTF-8 unless the file starts with a byte order mark.
            Using sr As New StreamReader(uxRutaArchivoSolicitudTextBox.Text)
                uxContenidoSolicitudTextBox.Text = sr.ReadToEnd()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Loads the cancellation file the same way as the request file: it stores the path, then puts
    ''' the whole text into the content box.
    ''' </summary>
    Private Sub uxCargarCancelacionButton_Click(sender As Object, e As EventArgs) Handles uxCargarCancelacionButton.Click
        If uxCancelacionOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            uxRutaCancelacionTextBox.Text = uxCancelacionOpenFileDialog.FileName
            Using sr As New StreamReader(uxRutaCancelacionTextBox.Text)
                uxContenidoCancelacionTextBox.Text = sr.ReadToEnd()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Follows the same open, call, close and abort steps as the request button, but always shows
    ''' the whole reply without checking esValido.
    ''' </summary>
    Private Sub uxEnviarCancelacionButton_Click(sender As Object, e As EventArgs) Handles uxEnviarCancelacionButton.Click
        Dim ws As wsTimbradoSoapClient = Nothing
        Try
            ws = New wsTimbradoSoapClient()
            ws.Open()
            Dim respuesta As XElement = ws.cancelarTimbrado(uxContenidoCancelacionTextBox.Text.Trim(), My.Settings.usuario, My.Settings.password)
            ws.Close()

            uxRespuestaCancelacionTextBox.Text = respuesta.ToString()
        Catch ex As Exception
            If ws IsNot Nothing Then ws.Abort()
            MessageBox.Show(String.Format("Error al enviar la solicitud de cancelación: {0}{1}{0}{2}", Environment.NewLine, ex.Message, ex.StackTrace), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
