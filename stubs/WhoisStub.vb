' Whois stand-in (stubs/): a small whois server for trying the program on a machine that
' reaches no real one. It listens on 127.0.0.1 port 43, reads one line (a name or an IP) a
' connection, looks it up case-insensitively in the registry file named on the command line,
' replies and closes the connection. Registry lines: "name" or "name|whois server to refer to";
' lines starting with # are skipped.
Option Explicit On
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module WhoisStub

  Sub Main(ByVal pstrArgs() As String)
    Dim listener As New TcpListener(IPAddress.Loopback, 43)
    listener.Start()
    Serve(listener, pstrArgs(0))
  End Sub

  ' Answers connections until the listener is stopped.
  Public Sub Serve(ByVal pListener As TcpListener, ByVal pstrRegistryFile As String)
    Dim registry As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    For Each strLine As String In File.ReadAllLines(pstrRegistryFile)
      Dim strFields() As String = strLine.Trim().Split("|"c)
      If strFields(0) <> "" And Not strFields(0).StartsWith("#") Then
        registry(strFields(0)) = If(strFields.Length > 1, strFields(1), "")
      End If
    Next

    Do
      Dim client As TcpClient
      Try
        client = pListener.AcceptTcpClient()
      Catch ex As Exception
        Exit Do
      End Try

      Try
        Dim stream As NetworkStream = client.GetStream()
        Dim strName As String = New StreamReader(stream, Encoding.ASCII).ReadLine().Trim()
        Dim strReply As String
        Dim strReferral As String = Nothing

        If registry.TryGetValue(strName, strReferral) Then
          strReply = "Domain Name: " + strName.ToUpper() + vbCrLf
          If strReferral <> "" Then
            strReply += "Whois Server: " + strReferral + vbCrLf
          End If
        Else
          strReply = "No match for """ + strName.ToUpper() + """." + vbCrLf
        End If

        Dim replyBytes() As Byte = Encoding.ASCII.GetBytes(strReply)
        stream.Write(replyBytes, 0, replyBytes.Length)
      Catch ex As Exception
      Finally
        client.Close()
      End Try
    Loop
  End Sub

End Module
