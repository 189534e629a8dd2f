''' <summary>
''' Option 4: the stock list and search of Form2, read only, as the menu shows Form2 for 1a.
''' </summary>
Public Class Form3
    Inherits Form2

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles Me.Load
        For Each part As Control In {Button1, Button2, Label2, Label3, Label4, Label5, Label6, Label7, TextBox1, TextBox2, Label9, Button4}
            part.Hide()
        Next
        Me.Text = "Search and display stock"
    End Sub
End Class
