' Builds candidate domain names from each non-blank keyword line combined with every checked
' extension, looks each one up with a Whois object in turn, and fills the grid with domain, status
' and an action while the progress bar counts lookups. On load, the extension checklist is filled
' from the distinct TLD entries in Registrars.xml. Clicking an action cell that is not "N/A" opens
' frmRegistrars with that row's extension so the user can pick where to register.
Imports IxmeDor.WebUtilities.Domain

Public Class frmMain
    ''' <summary>
    ''' Values 0, 1 and 2 are used directly as grid column indexes, so their order must match the
    ''' grid's column order.
    ''' </summary>
    Public Enum grdResultsColumns
        Domain
        Status
        Register
    End Enum

    Dim lstDomains As New List(Of String)

#Region "Search"
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        controlsEnabled(False)

        ' The maximum is set only after the list is rebuilt, so the bar fills exactly when every
        ' candidate domain has been looked up.
        proSearchProgress.Value = 0
        lstDomains.Clear()
        populateSpecific()
        proSearchProgress.Maximum = lstDomains.Count
        whoisSearch()

        controlsEnabled(True)
    End Sub

    Private Sub controlsEnabled(ByVal pblnEnabled As Boolean)
        grpKeywords.Enabled = pblnEnabled
        grpTLD.Enabled = pblnEnabled
    End Sub

    ''' <summary>
    ''' Each keyword is paired with each checked extension: lines "shop" and "blog" with ".com" and
    ''' ".net" checked give four names.
    ''' </summary>
    Private Sub populateSpecific()
        For Each keyword As String In txtKeywords.Lines
            If keyword.Trim() = "" Then Continue For
            For Each TLD As String In chkTLD.CheckedItems
                lstDomains.Add(DomainFunctions.removeTLD(keyword) & TLD)
            Next
        Next
    End Sub

    Private Sub whoisSearch()
        grdResults.Rows.Clear()

        ' These checks run after the list is built, and leaving early still returns to the click
        ' handler, which re-enables the controls.
        If txtKeywords.Text.Trim() = "" Then
            MsgBox("Please enter, at least one keyword to search")
            Exit Sub
        End If

        If chkTLD.CheckedItems.Count() = 0 Then
            MsgBox("Please select, at least one TLD to search")
            Exit Sub
        End If

        For Each domain As String In lstDomains
            Dim dmWhois As New Whois(domain)
            Dim strAction As String = "Register"

            ' Any status other than "Registered" is offered for registration.
            If dmWhois.Status = "Registered" Then
                strAction = "N/A"
            End If

            grdResults.Rows.Add(dmWhois.Domain, dmWhois.Status, strAction)
            ' Lookups run one after another on the UI thread, so Update repaints each new row
            ' before the next lookup starts.
            grdResults.Update()
            proSearchProgress.Value += 1
        Next
    End Sub

    Private Sub grdResults_CellClick(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                    Handles grdResults.CellClick

        ' RowIndex -1 is the header row, so header clicks are ignored.
        If e.RowIndex >= 0 AndAlso (e.ColumnIndex = grdResultsColumns.Register And grdResults.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "N/A") Then
            Dim frmRegistrars As New frmRegistrars

            ' The clicked row, which may not be selected yet when CellClick is raised. Splitting at
            ' the first dot keeps multi-part extensions: "name.co.uk" gives ".co.uk".
            frmRegistrars.DomainTLD = "." & grdResults.Rows(e.RowIndex).Cells(grdResultsColumns.Domain).Value.ToString().Split(New Char() {"."c}, 2)(1)

            frmRegistrars.ShowDialog()
        End If
    End Sub

    Private Sub getRegistrars()
        Try
            Dim xmlDoc As New Xml.XmlDocument()
            ' With no resolver, external references in the file are not fetched.
            xmlDoc.XmlResolver = Nothing

            xmlDoc.Load("Registrars.xml")

            For Each nodeTLD As Xml.XmlNode In xmlDoc.GetElementsByTagName("TLD")
                If Not chkTLD.Items.Contains(nodeTLD.InnerText) Then
                    chkTLD.Items.Add(nodeTLD.InnerText)
                End If
            Next

        Catch ex As Exception
            MsgBox("There was a problem loading the TLDs list, Loaded GoDaddy.com as the registrar")
        End Try
    End Sub

#End Region

#Region "Form"

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getRegistrars()
    End Sub


#End Region

End Class
