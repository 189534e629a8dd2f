Imports Simple_Stock_Control

Public Class AboutTests
    Inherits ShopTest

    <Fact>
    Sub AboutShowsNameAndVersionAndOkCloses()
        Dim about As AboutBox1 = Open(New AboutBox1)
        Assert.Equal("Simple Stock Control", about.LabelProductName.Text)
        ' AboutBox1_Load builds this text from the assembly version, so the test expects the
        ' assembly to be version 1.0.0.0.
        Assert.Equal("Version 1.0.0.0", about.LabelVersion.Text)
        Click(about.OKButton)
        Assert.True(about.IsDisposed)
    End Sub
End Class
