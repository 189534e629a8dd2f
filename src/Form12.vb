''' <summary>
''' Option 1b, receive purchase order stock: Form2 with only its part that adds a number received
''' to the picked item's amount in stock.
''' </summary>
Public Class Form12
    Inherits Form2

    Private Sub Form12_Load(sender As Object, e As EventArgs) Handles Me.Load
        For Each part As Control In {Label2, Label5, Label6, Label7, TextBox2, Button2, Label9, Button4}
            part.Hide()
        Next
        Label3.Text = "STOCK RECEIVED"
        Label4.Text = "Select the item received on" & Environment.NewLine & "left, enter number received" & Environment.NewLine & "then click button"
        Me.Text = "Receive purchase order stock"
    End Sub
End Class
