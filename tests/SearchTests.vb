Imports IxmeDor.WebUtilities.Domain
Imports Xunit

''' <summary>
''' Shares the Whois fixture, so the stub server and working folder exist, and xUnit won't run these
''' in parallel with RegisterTests.
''' </summary>
<Collection("Whois")>
Public Class SearchTests

    ''' <summary>Shows a frmMain, types the names, ticks .com and .net and presses Search.</summary>
    Friend Shared Function search(ByVal pstrKeywords As String) As frmMain
        ' The form is returned still open; callers own it and dispose it, as the Using blocks do.
        Dim frm As New frmMain()
        frm.Show()
        frm.txtKeywords.Text = pstrKeywords
        frm.chkTLD.SetItemChecked(frm.chkTLD.Items.IndexOf(".com"), True)
        frm.chkTLD.SetItemChecked(frm.chkTLD.Items.IndexOf(".net"), True)
        frm.btnSearch.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub SearchShowsEachNameWithEachTLDAsRegisteredOrAvailable()
        ' Two names times two ticked TLDs gives four rows; the typed .com of free.com is replaced
        ' by each ticked TLD.
        Using frm As frmMain = search("taken" & vbCrLf & "free.com")
            Dim lstRows As New List(Of String)
            For Each row As Windows.Forms.DataGridViewRow In frm.grdResults.Rows
                lstRows.Add(row.Cells(0).Value & " " & row.Cells(1).Value & " " & row.Cells(2).Value)
            Next

            Assert.Equal(New String() {"taken.com Registered N/A", "taken.net Registered N/A",
                                       "free.com Available Register", "free.net Available Register"}, lstRows)
            ' One step per lookup, so four lookups leave the bar at 4, its Maximum.
            Assert.Equal(4, frm.proSearchProgress.Value)
            Assert.Equal(frm.proSearchProgress.Maximum, frm.proSearchProgress.Value)
        End Using
    End Sub

    <Fact>
    Public Sub NameReferredToASecondServerIsJudgedOnItsReply()
        ' The test name says google.com is referred to a second server, whose reply must decide
        ' the status.
        Assert.Equal("Registered", New Whois("google.com").Status)
    End Sub

    <Fact>
    Public Sub NameWhoseServerCannotBeReachedIsNotReportedAsRegistered()
        ' The test name says lost.com's server is unreachable; the error text, not Registered, is
        ' expected.
        Assert.Equal("There was a problem.", New Whois("lost.com").Status)
    End Sub

End Class
