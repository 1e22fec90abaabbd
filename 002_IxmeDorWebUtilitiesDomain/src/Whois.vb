' Looks up a domain name or IP address over the WHOIS protocol and reduces the reply to a status
' of "Available", "Registered", a failure text or "Invalid IP/Domain". The constructor loads a TLD
' table from a pipe-separated file and then runs the query at once, so Status is already set when
' the object exists. whoisQuery picks a server: ARIN when DomainFunctions.isIP accepts the input,
' otherwise the table entry for its suffix. It queries that server and follows any "Whois Server:"
' referral in the reply with a second query. The reply from the last query decides the status, by
' matching the per-TLD text from the table.
Option Explicit On
Imports System
Imports System.Net.Sockets
Imports System.io
Imports System.Text.RegularExpressions

Public Class Whois

  Private mstrDomain As String = ""
  Private mstrStatus As String = ""

  ' The reply text of a lookup that failed, which is also its status.
  Private Const mstrLookupFailed As String = "There was a problem."

  ''' <summary>
  ''' Keyed by the first field of each kept line; each value is the whole six-field array, whose
  ''' field 1 is the server and field 2 the text that marks a name as available.
  ''' </summary>
  Private whoisTable As New Hashtable()

  Public Property Domain() As String
    Get
      Return mstrDomain
    End Get
    Set(ByVal Value As String)
      mstrDomain = Value
    End Set
  End Property

  Public Property Status() As String
    Get
      Return mstrStatus
    End Get
    Set(ByVal Value As String)
      mstrStatus = Value
    End Set
  End Property

  Public Sub New(ByVal pstrDomain As String)
    whoisTable = LoadWhoisServers("servers.lst")
    mstrDomain = pstrDomain
    mstrStatus = whoisQuery(mstrDomain)
  End Sub

  Public Shared Function getWhois(ByVal strDomain As String) As Whois
    Return New Whois(strDomain)
  End Function

  Public Function whoisQuery(ByVal pstrDomain As String) As String
    Dim strWhoisTxt As String = ""
    Dim strServer As String = ""
    Dim strTLD As String = ""

    If (DomainFunctions.isIP(pstrDomain.Trim()) = True) Then
      strServer = "whois.arin.net"
    Else
      If (DomainFunctions.isDomain(pstrDomain.Trim()) = True) Then
        ' The suffix is everything after the first dot, so "example.co.uk" gives "co.uk", and a
        ' multi-part suffix must appear in the table in that form.
        strTLD = pstrDomain.Substring(pstrDomain.IndexOf(".") + 1)
        strServer = getServer(strTLD)
      Else
        Return "Invalid IP/Domain"
      End If
    End If

    Dim queryTxt As String = doWhoisQuery(pstrDomain, strServer)

    strWhoisTxt += "[" + strServer + "]" + ControlChars.Lf
    strWhoisTxt += queryTxt + ControlChars.Lf

    ' secondary...
    Dim infoServer As String = GetInfoServer(queryTxt)

    If (infoServer <> "") Then
      queryTxt = doWhoisQuery(pstrDomain, infoServer)
      strWhoisTxt += "[" + infoServer + "]" + ControlChars.Lf
      strWhoisTxt += queryTxt
    End If

    ' Only the last reply counts, so a referral's reply overrides the first one. For an IP, strTLD
    ' is still empty, so the match text comes from the "com" entry unless the table has an empty
    ' key.
    If queryTxt = mstrLookupFailed Then
      Return mstrLookupFailed
    ElseIf queryTxt.Contains(getMatchText(strTLD)) Then
      Return "Available"
    Else
      Return "Registered"
    End If

  End Function

  Private Function getServer(ByVal pstrTLD As String) As String
    ' Suffixes missing from the table fall back to the "com" entry.
    If Not whoisTable(pstrTLD) Is Nothing Then
      Return whoisTable(pstrTLD)(1)
    Else
      Return whoisTable("com")(1)
    End If
  End Function

  Private Function getMatchText(ByVal pstrTLD As String) As String
    If Not whoisTable(pstrTLD) Is Nothing Then
      Return whoisTable(pstrTLD)(2)
    Else
      Return whoisTable("com")(2)
    End If
  End Function

  Private Function doWhoisQuery(ByVal domain As String, ByVal server As String) As String
    Dim whoisTxt As String = ""
    Dim tcpclient As New TcpClient()
    Try
      ' Port 43 is the WHOIS port. The request is the name followed by CR LF, and the reply is
      ' read until Read returns 0 when the server closes the connection.
      tcpclient.Connect(server, 43)
      Dim netStream As NetworkStream = tcpclient.GetStream()

      If (netStream.CanWrite And netStream.CanRead) Then
        Dim readArr() As Byte = System.Text.Encoding.ASCII.GetBytes(domain + ControlChars.CrLf)
        netStream.Write(readArr, 0, readArr.Length)
        Dim strBuf(tcpclient.ReceiveBufferSize) As Byte
        Dim iBytesRead As Integer = netStream.Read(strBuf, 0, tcpclient.ReceiveBufferSize)
        While (iBytesRead <> 0)
          whoisTxt += System.Text.Encoding.ASCII.GetString(strBuf, 0, iBytesRead)
          iBytesRead = netStream.Read(strBuf, 0, tcpclient.ReceiveBufferSize)
        End While

      Else
        If Not netStream.CanWrite() Then
          whoisTxt = "Cannot write data to this stream."
        Else
          If Not netStream.CanRead() Then
            whoisTxt = "Cannot read data from this stream."
          End If
        End If

      End If
      tcpclient.Close()

      Return whoisTxt

    Catch ex As System.Exception
      tcpclient.Close()
      ' Any connection or read error becomes the shared failure text, which whoisQuery passes on
      ' as the status.
      Return mstrLookupFailed
    End Try
  End Function

  Private Shared Function LoadWhoisServers(ByVal filename As String) As Hashtable

    Dim whoisTable As New Hashtable()
    Dim whoisData As String()

    Try
      Using sr As StreamReader = File.OpenText(filename)

        While sr.Peek() >= 0
          whoisData = sr.ReadLine().Split("|"c)
          ' Only lines with exactly six fields that do not start with "#" are kept. A duplicate
          ' key makes Add throw, and the empty Catch then ends loading with the entries read so
          ' far. A missing file gives an empty table.
          If ((whoisData.GetLength(0) = 6) And Not whoisData(0).StartsWith("#")) Then
            whoisTable.Add(whoisData(0), whoisData)
          End If
        End While
      End Using
    Catch ex As System.Exception
    End Try

    Return whoisTable
  End Function

  Private Shared Function GetInfoServer(ByVal queryTxt As String) As String
    Dim infoServer As String

    Dim infoServerRegex As New Regex("Whois Server:\s+(.+)", RegexOptions.IgnoreCase)
    Dim m As Match = infoServerRegex.Match(queryTxt)

    If (m.Value <> "") Then
      ' Skips the 13 characters of "Whois Server:" plus one more, and Trim removes any remaining
      ' whitespace, so "Whois Server: whois.example.net" yields "whois.example.net".
      infoServer = m.Value.Substring(14).Trim()
    Else
      infoServer = ""
    End If

    Return infoServer
  End Function

End Class
