Imports IxmeDor.WebUtilities.Domain
Imports Xunit

Public Class DomainRuleTests

    <Fact>
    Public Sub WhoisRefusesTextThatIsNeitherIPNorDomain()
        ' No text here fits the IP or domain patterns: empty, leading dot, inner space, no dot.
        For Each strText As String In New String() {"", ".com", "exa mple.com", "example"}
            Assert.Equal("Invalid IP/Domain", New Whois(strText).Status)
        Next
    End Sub

End Class
