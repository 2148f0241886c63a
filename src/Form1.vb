''' <summary>
''' Fills Form2's list with the names of network interfaces that are Up, in the system's order, then
''' hides this form and shows Form2.
''' </summary>
Public Class Form1

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        ' Llenar la lista de Form2 con los dispositivos de red activos
        Form2.lb1.Items.Clear()
        For Each dispositivo As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            If dispositivo.OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up Then
                Form2.lb1.Items.Add(dispositivo.Name)
            End If
        Next

        Me.Hide()
        Form2.Show()
    End Sub

End Class
