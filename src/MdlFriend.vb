' Generic Min and Max built on the default comparer, and a formatter that writes a byte count in
' the largest unit not above it, rounded to two decimals.
Imports System.Reflection

Partial Module MdlFriend

  <System.Runtime.CompilerServices.Extension()>
  Friend Function Min(Of T)(ByVal pA As T, ByVal pB As T) As T
    Dim vComparer As System.Collections.Generic.Comparer(Of T) = System.Collections.Generic.Comparer(Of T).Default
    ' On equal values, Min returns pB and Max returns pA.
    If vComparer.Compare(pA, pB) < 0 Then
      Return pA
    Else
      Return pB
    End If
  End Function

  <System.Runtime.CompilerServices.Extension()>
  Friend Function Max(Of T)(ByVal pA As T, ByVal pB As T) As T
    Dim vComparer As System.Collections.Generic.Comparer(Of T) = System.Collections.Generic.Comparer(Of T).Default
    If vComparer.Compare(pA, pB) < 0 Then
      Return pB
    Else
      Return pA
    End If
  End Function

  <System.Runtime.CompilerServices.Extension()>
  Friend Function GetSize(ByVal pSize As Long) As String
    ' For example, 3145728 bytes is not under 1024 × 1024 but is under 1024³, so it prints as "3
    ' Mo".
    If pSize < 1024 Then
      Return pSize & " o"
    ElseIf pSize < 1024 * 1024 Then
      Return Math.Round(pSize / 1024, 2) & " Ko"
    ElseIf pSize < 1024 * 1024 * 1024 Then
      Return Math.Round(pSize / (1024 * 1024), 2) & " Mo"
    ElseIf pSize < 1024L * 1024 * 1024 * 1024 Then
      Return Math.Round(pSize / (1024 * 1024 * 1024), 2) & " Go"
    Else
      Return Math.Round(pSize / (1024L * 1024 * 1024 * 1024), 2) & " To"
    End If
  End Function

End Module
