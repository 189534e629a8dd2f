Imports Simple_Stock_Control

''' <summary>Option 13: Form11 changes the data folder and the password.</summary>
Public Class DataFolderTests
    Inherits ShopTest

    ''' <summary>
    ''' Gives Form11 the caption it carries as option 13 on the menu, then opens it.
    ''' </summary>
    Private Function MenuForm11() As Form11
        Dim form As New Form11
        form.Text = "Change folder where all data is held (that program works from)"
        Return Open(form)
    End Function

    <Fact>
    Sub Option13ChangesFolderBehindThePassword()
        NewShop("")
        Dim newfolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(newfolder)
        Dim form As Form11 = MenuForm11()
        ' Both a random word and "popeye" must be refused, and the folder box must stay hidden
        ' after each try.
        For Each wrong In {"wrong", "popeye"}
            form.TextBox1.Text = wrong
            Click(form.Button1)
            Assert.Equal("Invalid password", Said.Last)
            Assert.False(form.TextBox2.Visible)
        Next
        ' 12345 is the password this test expects the new shop to accept.
        form.TextBox1.Text = "12345"
        Click(form.Button1)
        form.TextBox2.Text = newfolder
        Click(form.Button2)
        ' A folder without a trailing backslash is refused; the second try adds one.
        Assert.Equal("Working directory end in '\'", Said.Last)
        form.TextBox2.Text = newfolder & "\"
        ' Yes answers the first-time confirmation, after which the new folder should hold
        ' NextInvoiceNo.txt starting at 12000001 and an empty stock.txt.
        Click(form.Button2, AddressOf Yes)
        Assert.Equal(newfolder & "\", Settings.newdirect)
        Assert.StartsWith("Please confirm this is the first time", Said.Last)
        Assert.Equal("12000001", File.ReadAllText(newfolder & "/NextInvoiceNo.txt"))
        Assert.Equal("", File.ReadAllText(newfolder & "/stock.txt"))
    End Sub

    <Fact>
    Sub Option13ReplacesPasswordTypedTwice()
        NewShop("")
        Dim form As Form11 = MenuForm11()
        form.TextBox1.Text = "12345"
        Click(form.Button1)
        form.TextBox3.Text = "newpass"
        ' The two new passwords differ by one letter, so the change must be refused and passwd
        ' must stay 12345.
        form.TextBox4.Text = "newpas"
        Click(form.Button3)
        Assert.Equal("New password must be greater than 4 chars and the same", Said.Last)
        Assert.Equal("12345", Settings.passwd)
        form.TextBox4.Text = "newpass"
        Click(form.Button3)
        Assert.Equal("Password changed successfully!", Said.Last)
        Assert.Equal("newpass", Settings.passwd)
    End Sub
End Class
