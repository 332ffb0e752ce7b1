' Pairs a file path with its length, read once at construction, and shows both; for example, 1536
' bytes appear as "(1.5 Ko) " before the path.
Imports System.IO

Friend Class ClsFile
  Private mFileName As String
  Private mSize As Long

  Public Sub New(ByVal pFile As String)
    mFileName = pFile
    mSize = New FileInfo(pFile).Length
  End Sub

  Public ReadOnly Property FileName() As String
    Get
      Return mFileName
    End Get
  End Property

  Public ReadOnly Property Size() As Long
    Get
      Return mSize
    End Get
  End Property

  Public Overrides Function ToString() As String
    Return "(" & MdlFriend.GetSize(mSize) & ") " & mFileName
  End Function
End Class
