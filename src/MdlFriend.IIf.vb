Option Strict On
Option Explicit On
Option Infer Off
Imports System.IO
Partial Module MdlFriend

    ''' <summary>
    ''' Typed IIf: both arguments are evaluated before the call, then pTest picks which one is
    ''' returned.
    ''' </summary>
    Public Function IIf(Of T)(ByVal pTest As Boolean, ByVal pTrue As T, ByVal pFalse As T) As T
        If pTest Then
            Return pTrue
        Else
            Return pFalse
        End If
    End Function


End Module
