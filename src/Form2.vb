''' <summary>
''' Exports the list box's items to a fixed text file, one per line, and emails that file as an
''' attachment to the address typed in the text box, with the selected list item's text as the body.
''' Sending reads the same path, so it depends on an earlier export; if the file is missing, the
''' error appears in a message box. The other buttons return to Form1 or end the application.
''' </summary>
Public Class Form2

    Private Sub btnAtras_Click(sender As System.Object, e As System.EventArgs) Handles btnAtras.Click
        ' Hides rather than closes, so this instance and its list contents remain when shown
        ' again.
        Me.Hide()
        Form1.Show()
    End Sub

    Private Sub btnExportar_Click(sender As System.Object, e As System.EventArgs) Handles btnExportar.Click
        ' Definir la ruta y el nombre del archivo de exportación
        Dim rutaArchivo As String = "C:\DatosListBox.txt"

        ' The writer opens the file in overwrite mode, so each export replaces the previous
        ' contents.
        Try
            ' Crear el archivo y escribir los datos del ListBox
            Using streamWriter As New System.IO.StreamWriter(rutaArchivo)
                For Each item As String In lb1.Items
                    ' Escribir cada elemento del ListBox en una línea del archivo
                    streamWriter.WriteLine(item)
                Next
            End Using

            ' Mostrar mensaje de confirmación
            MsgBox("Datos exportados correctamente.")
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error al exportar", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As System.Object, e As System.EventArgs) Handles btnSalir.Click
        MsgBox("Se va a cerrar el programa.")
        End
    End Sub

    Private Sub lb1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb1.SelectedIndexChanged

    End Sub

    Private Sub btnenviar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnenviar.Click
        Dim mySmtpClient As New System.Net.Mail.SmtpClient
        Dim myMessage As New System.Net.Mail.MailMessage

        With mySmtpClient
            .Port = 25
            .Host = My.Settings.ServidorSmtp
            .Credentials = New Net.NetworkCredential("remitente@correo.example", "YOUR_PASSWORD")
            .EnableSsl = True
        End With

        Try
            ' Using suelta el archivo adjunto, para que se pueda volver a exportar
            Using adjunto As New System.Net.Mail.Attachment("C:\DatosListBox.txt")

                'compose mail message
                With myMessage
                    .From = _
                     New System.Net.Mail.MailAddress("remitente@correo.example")
                    ' An address that does not parse throws here and is reported by the catch
                    ' below.
                    .To.Add(txtcorreo.Text)
                    .Subject = "Prueba 1"
                    ' Text gives the selected item's text, so nothing selected sends an empty
                    ' body.
                    .Body = lb1.Text
                    .IsBodyHtml = True
                    .Priority = System.Net.Mail.MailPriority.Normal
                    .Attachments.Add(adjunto)
                End With

                ' Sending must stay inside the Using because the attachment's file is read during
                ' sending.
                mySmtpClient.Send(myMessage)
            End Using

            'show confirmación
            MessageBox.Show("Su mensaje de correo ha sido enviado.", "Correo enviado", MessageBoxButtons.OK)
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error al enviar correo", MessageBoxButtons.OK)
        End Try

    End Sub


End Class
