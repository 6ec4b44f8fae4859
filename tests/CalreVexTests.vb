Imports CalreVex
Imports Newtonsoft.Json

Public Class CalreVexTests
    <Fact>
    Public Sub UserJsonCarriesNoIdButReadsItBack()
        Dim u As New User With {.Id = 42, .Email = "a@b.c"}
        Dim json = JsonConvert.SerializeObject(u, New JsonSerializerSettings With {.PreserveReferencesHandling = PreserveReferencesHandling.All})
        Assert.DoesNotContain("""Id""", json)
        Assert.DoesNotContain("$id", json)
        Assert.DoesNotContain("$ref", json)
        Dim back = JsonConvert.DeserializeObject(Of User)("{""Id"":7,""Email"":""a@b.c""}")
        Assert.Equal(7, back.Id)
        Assert.Equal("a@b.c", back.Email)
    End Sub
End Class
