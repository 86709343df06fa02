Imports CallaramaVoice

Public Class StartTests
    Inherits Harness

    <Fact>
    Public Sub StartLoadsCallsAndTellsCallarama()
        Ui(Sub()
               Assert.True(Form1.Visible)
               Assert.Equal("11111101001000", SelExtern)
               Assert.True(Form1.LstCommands.Items.Count > 10)
           End Sub)
        Assert.Equal("998", Posted())
        Assert.StartsWith("RP11111101001000", Query("select Name from Patter where ID = 0"))
    End Sub
End Class
