Option Explicit On

''' <summary>
''' Holds a registrar's name and referral URL. Both start as empty strings and are set only by the
''' constructor, since the properties are read-only.
''' </summary>
Public Class Registrar

  Private mstrRegistrarName As String = ""
  Private mstrReferalURL As String = ""

  Public ReadOnly Property RegistrarName() As String
    Get
      Return mstrRegistrarName
    End Get
  End Property

  Public ReadOnly Property ReferalURL() As String
    Get
      Return mstrReferalURL
    End Get
  End Property

  Public Sub New(ByVal pstrRegistrarName As String, ByVal pstrReferalURL As String)
    mstrRegistrarName = pstrRegistrarName
    mstrReferalURL = pstrReferalURL
  End Sub

End Class
