Option Strict On
Option Explicit On
Option Infer Off
Imports System.IO
Module MdlFriend

#Region "DMOS #Regionss"

    ''' <summary>
    ''' Returns a string specifying the size of the file by bytes in parameter
    ''' </summary>
    ''' <param name="pSize">Size of the file in bytes</param>
    ''' <returns>Returns the optimized size</returns>
    Public Function GetSize(ByVal pSize As Long) As String
        Static lstSize As String()
        If lstSize Is Nothing Then
            lstSize = New String(5) {"o", "ko", "Mo", "Go", "To", "Autre"}
        End If
        ' A Long compared with Nothing compares with 0, so zero bytes return here instead of
        ' reaching Log(0).
        If pSize = Nothing Then
            Return "0 octet"
        End If
        Dim taille As Integer
        ' The floor of the base-1024 log picks the unit; 1536 gives 1.06, so index 1 and "1.5 ko".
        taille = CInt(Math.Floor(Math.Log(pSize) / Math.Log(1024)))
        ' From 1024^5 up, "Autre" stays the unit.
        If taille > lstSize.Length - 1 Then
            taille = lstSize.Length - 1
        End If
        Return (pSize / Math.Pow(1024, taille)).ToString("##.##") & " " & lstSize(CInt(taille))
    End Function
#End Region

    ''' <summary>
    ''' On a tie, pVal1 is returned.
    ''' </summary>
    Public Function Max(Of T As IComparable)(ByVal pVal1 As T, ByVal pVal2 As T) As T
        Return IIf(Of T)(pVal1.CompareTo(pVal2) < 0, pVal2, pVal1)
    End Function
    Public Function Min(Of T As IComparable)(ByVal pVal1 As T, ByVal pVal2 As T) As T
        Return IIf(Of T)(pVal1.CompareTo(pVal2) > 0, pVal2, pVal1)
    End Function
    Public Function IIf(Of T)(ByVal pTest As Boolean, ByVal pTrue As T, ByVal pFalse As T) As T
        If pTest Then
            Return pTrue
        Else
            Return pFalse
        End If
    End Function


End Module
