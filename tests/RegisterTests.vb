Imports System.Reflection
Imports Xunit

<Collection("Whois")>
Public Class RegisterTests

    ''' <summary>
    ''' Raises the grid's CellClick on the Register cell of a row, as the grid does, and returns what
    ''' the dialog that opens shows: its TLD, its registrars and the URL of the one chosen at
    ''' pintChoice; Nothing when no dialog opens. A timer reads and closes the modal dialog.
    ''' </summary>
    Private Shared Function clickRegister(ByVal frm As frmMain, ByVal pintRow As Integer, ByVal pintChoice As Integer) As String()
        Dim strShown() As String = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}

        AddHandler timer.Tick, Sub()
                                   For Each openForm As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                       Dim dlg As frmRegistrars = TryCast(openForm, frmRegistrars)
                                       If dlg IsNot Nothing Then
                                           timer.Stop()
                                           Dim strNames As String = String.Join("|", dlg.lstSelectedRegistrar.Items.Cast(Of String)())
                                           dlg.lstSelectedRegistrar.SelectedIndex = pintChoice
                                           strShown = New String() {dlg.DomainTLD, strNames, dlg.RegistrarURL}
                                           dlg.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        GetType(Windows.Forms.DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(frm.grdResults, New Object() {New Windows.Forms.DataGridViewCellEventArgs(frmMain.grdResultsColumns.Register, pintRow)})
        timer.Dispose()
        Return strShown
    End Function

    <Fact>
    Public Sub RegisterListsTheRegistrarsOfTheClickedRowsTLD()
        Using frm As frmMain = SearchTests.search("taken" & vbCrLf & "free")
            ' Row 3 is free.net; Gamma lists .net twice and is shown once.
            Assert.Equal(New String() {".net", "Alpha|Gamma", "https://gamma.example/"}, clickRegister(frm, 3, 1))
            ' Row 0, taken.com, is registered: its N/A link opens nothing.
            Assert.Null(clickRegister(frm, 0, 0))
        End Using
    End Sub

    <Fact>
    Public Sub LoadAddsTheTLDsOfRegistrarsXmlThatTheListLacksOnce()
        Using frm As New frmMain()
            Dim intDesignerCount As Integer = frm.chkTLD.Items.Count
            frm.Show()

            Dim lstTLDs As List(Of String) = frm.chkTLD.Items.Cast(Of String)().ToList()
            Assert.Equal(intDesignerCount + 1, lstTLDs.Count)
            Assert.Equal(1, lstTLDs.FindAll(Function(strTLD) strTLD = ".zz").Count)
            Assert.Equal(1, lstTLDs.FindAll(Function(strTLD) strTLD = ".com").Count)
        End Using
    End Sub

End Class
