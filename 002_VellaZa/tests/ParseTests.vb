Imports Xunit

Public Class ParseTests

    <Fact>
    Public Sub GetValueKeepsAssignerInValue()
        Assert.Equal("http://a.example/?x=1", VellaZa.String.Parse.GetValue("STATE=0" & vbTab & "REFERRER=http://a.example/?x=1", "REFERRER", vbTab, "="))
    End Sub

End Class
