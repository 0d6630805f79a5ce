''' <summary>
''' Checks that a number and a string stored with SetLispVar come back unchanged from GetLispVar
''' whatever the case of the name, and that an unset name returns Nothing.
''' </summary>
Public Class ModuleCONVUTMGEOTests

    <Fact>
    Public Sub LispVariablesAreSetAndReadBack()
        SetLispVar("XCONVNUMERO", 575819.517)
        SetLispVar("xConvTexto", "SIRGAS2000")
        Assert.Equal(575819.517, GetLispVar("XCONVNUMERO"))
        Assert.Equal("SIRGAS2000", GetLispVar("xConvTexto"))
        Assert.Equal(575819.517, GetLispVar("xconvnumero"))
        Assert.Equal("SIRGAS2000", GetLispVar("XCONVTEXTO"))
        Assert.Null(GetLispVar("XCONVNUNCA"))
    End Sub

End Class
