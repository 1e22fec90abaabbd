Option Explicit On
Imports System.Text.RegularExpressions

Public Class DomainFunctions

  ' One DNS label: letters and digits, with hyphens inside.
  Private Const mstrLabel As String = "[A-Za-z0-9]([A-Za-z0-9-]*[A-Za-z0-9])?"
  Private Const mstrOctet As String = "(25[0-5]|2[0-4][0-9]|1[0-9][0-9]|[1-9]?[0-9])"

  ' Cuts at the first dot, so "name" and "name.com" both give "name".
  Public Shared Function removeTLD(ByVal pstrKeyword As String) As String
    Return pstrKeyword.Split("."c)(0)
  End Function

  Public Shared Function isIP(ByVal pstrText As String) As Boolean
    Return Regex.IsMatch(pstrText, "^" + mstrOctet + "(\." + mstrOctet + "){3}$")
  End Function

  ' A label, then one or more dotted labels: "example.com", "example.co.uk".
  Public Shared Function isDomain(ByVal pstrText As String) As Boolean
    Return Regex.IsMatch(pstrText, "^" + mstrLabel + "(\." + mstrLabel + ")+$")
  End Function

End Class
