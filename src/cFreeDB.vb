' Wraps a FreedbHelper from the Freedb library: the constructor sets the client identity it sends,
' and the public fields hold query results, whether one result came back, and a disc entry. MSG
' turns a numeric reply code into text.
Imports Freedb

Class cFreeDB
   Public queryResult As QueryResult
   Public m_freedb As New FreedbHelper()
   Public coll As QueryResultCollection
   Public isSingleResult As Boolean
   Public cd As CDEntry
   Public Const freedbMultipleResultDelim As String = ""
   Public Sub New()
      m_freedb = New FreedbHelper()
      m_freedb.UserName = "user"
      m_freedb.Hostname = "Home.company"
      m_freedb.ClientName = "CUEcorrector"
      m_freedb.Version = "1.0"
      m_freedb.ProtocolLevel = "6"
   End Sub
   Public Function MSG(code As String) As String

      ' Unlisted codes give an empty string; a non-numeric code makes CInt throw.
      Select Case CInt(code)
         Case 200
            Return "Found exact match"
         Case 210
            Return "Found exact matches, list follows (until terminating marker)"
         Case 211
            Return "Found inexact matches, list follows (until terminating marker)"
         Case 202
            Return "No match found"
         Case 403
            Return "Databaseentry is corrupt"
         Case 409
            Return "Nohandshake"
         Case Else
            Return ""
      End Select

   End Function
End Class
