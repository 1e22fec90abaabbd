' Lists the registrars from Registrars.xml that serve one extension and opens the chosen
' registrar's referral link. DomainTLD must be set before the form loads, because loading reads it
' to filter registrars. List box entries are added in the same order as lstRegistrars, so the
' selected index picks the matching registrar.
Imports TellaTroObjects

Public Class frmRegistrars
    Dim mstrDomainTLD As String = ""
    Dim lstRegistrars As New List(Of Registrar)

    Public ReadOnly Property RegistrarURL() As String
        Get
            ' This throws if nothing is selected, so btnSelect_Click checks the index first.
            Return lstRegistrars.Item(lstSelectedRegistrar.SelectedIndex).ReferalURL
        End Get
    End Property

    Public Property DomainTLD() As String
        Get
            Return mstrDomainTLD
        End Get
        Set(ByVal value As String)
            mstrDomainTLD = value
        End Set
    End Property

    Private Sub frmRegistrars_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getRegistrars()

        For Each registrar As Registrar In lstRegistrars
            lstSelectedRegistrar.Items.Add(registrar.RegistrarName)
        Next
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        If lstSelectedRegistrar.SelectedIndex < 0 Then
            Exit Sub
        End If

        Process.Start(RegistrarURL)

        ' Disposing closes the dialog, which ends the caller's ShowDialog.
        Me.Dispose()
    End Sub

    Private Sub getRegistrars()
        Try
            Dim xmlDoc As New Xml.XmlDocument()
            xmlDoc.XmlResolver = Nothing

            xmlDoc.Load("Registrars.xml")

            For Each nodeRegistrar As Xml.XmlElement In xmlDoc.GetElementsByTagName("Registrar")
                For Each nodeTLD As Xml.XmlNode In nodeRegistrar.GetElementsByTagName("TLD")
                    ' This is an exact text match, so XML TLD entries must include the leading dot
                    ' that frmMain adds.
                    If nodeTLD.InnerText = Me.DomainTLD Then
                        Me.lstRegistrars.Add(New Registrar(nodeRegistrar("Name").InnerText, nodeRegistrar("ReferalURL").InnerText))

                        ' Leaving the inner loop adds a registrar only once, even if it lists the
                        ' extension twice.
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            ' A missing Name or ReferalURL child also lands here, and any registrars already added
            ' are kept.
            If MsgBox("There was a problem loading the registrar list. Goto GoDaddy.com?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Process.Start("http://www.anrdoezrs.net/click-PUBLISHER_ID-LINK_ID")
            End If

            Me.Close()
        End Try
    End Sub
End Class
