Imports Simple_Stock_Control

Public Class StockListTests
    Inherits ShopTest

    Const TwoItems As String = "¦B12#Hammer#3#3.50#6.00#A1#¦#Nails box#20#1.00#2.00#B2#"

    <Fact>
    Sub Option1aListsStockAndSearchFindsOne()
        NewShop(TwoItems)
        Dim form As New Form2
        form.Button1.Hide()
        form.Button2.Hide()
        form.Label2.Hide()
        form.Label3.Hide()
        form.Label4.Hide()
        form.Label5.Hide()
        form.Label6.Hide()
        form.Label7.Hide()
        form.TextBox1.Hide()
        form.TextBox2.Hide()
        form.Text = "Search and display stock"
        form.Label9.Hide()
        form.Button4.Hide()
        Open(form)
        Assert.Equal(2, form.ListBox1.Items.Count)
        Assert.Contains("Hammer", form.ListBox1.Items(0))
        Assert.Contains("No stock code", form.ListBox1.Items(1))
        form.TextBox3.Text = "nails"
        Click(form.Button3)
        Assert.Equal({"1 record(s) found for search"}, Said)
        Assert.Equal(1, form.ListBox1.Items.Count)
        Assert.StartsWith("20 ", form.ListBox1.Items(0))
        Assert.Contains("Sell at:-2.00", form.ListBox1.Items(0))
    End Sub
End Class
