Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module modFI
	
	Private m As Integer
	Private q As Integer
	
	Public Function Join(ByVal s1 As String, ByVal s2 As String) As String
		'New function for join string taking in account fonttables
		Dim i1 As Long
		Dim i2 As Long
		Dim l1 As Integer
		Dim l2 As Integer
		Dim s3 As String
		Dim b As Integer
		Dim c As Integer
    Dim Arr1() As String = Nothing
    Dim Arr2() As String = Nothing
		Dim v1 As Long
		Dim v2 As Long
		Dim RemapArr() As Integer
		
		If VB.InStr(s1, "{\rtf1") > 0 And VB.InStr(s2, "{\rtf1") = 0 Then
			Join = s1 & " " & s2
			Exit Function
		ElseIf VB.InStr(s1, "{\rtf1") = 0 And VB.InStr(s2, "{\rtf1") > 0 Then 
			Join = s1 & "" & s2
			Exit Function
		ElseIf VB.InStr(s1, "{\rtf1") = 0 And VB.InStr(s2, "{\rtf1") = 0 Then
			' The four leading spaces let sRight take four characters even from a short s1. A
			' trailing \tab gets a space so that the text after it does not run on into the
			' control word.
			If sRight(("    " & s1),4) = "\tab" Then
				Join = s1 & " " & s2
			Else
				Join = s1 & s2
			End If
			Exit Function
		End If
		
		'finding array of fonts in both table
		c = VB.InStr(s1, "{\fonttbl")
		If c > 0 Then
			i1 = c
			l1 = -1
			v1 = TableToArray(s1, l1, Arr1)
		End If
		
		c = VB.InStr(s2, "{\fonttbl")
		If c > 0 Then
			i2 = c
			l2 = -1
			v2 = TableToArray(s2, l2, Arr2)
		End If
		
		'finding common array
		ReDim RemapArr(l2)
		For c = 0 To l2
			Dim bMatch As Boolean = False
			For b = 0 To l1
				If Arr1(b) = Arr2(c) Then
					bMatch = True
					Exit For
				End If
			Next 
			If bMatch Then
				'if find common font
				RemapArr(c) = b
			Else 
				'if cannot find
				l1 = l1 + 1
				ReDim Preserve Arr1(l1)
				Arr1(l1) = Arr2(c)
				RemapArr(c) = l1
			End If
		Next 
		
		'changing font table for first string
		s3 = "\fonttbl"
		For c = 0 To l1
			' Puts back the "{\f", the new index and the backslash dropped when each entry was
			' read.
			s3 = s3 & "{\f" & c & "\" & Arr1(c) & "}"
		Next 
		s1 = VB.Left(s1, i1) & s3 & VB.Right(s1, Len(s1) - v1)
		
		'cutting font table from second string
		s2 = VB.Right(s2, Len(s2) - v2 - 1)
		
		'cutting color table for second string
		c = VB.InStr(s2, "{\colortbl")
		If c > 0 Then
			b = VB.InStr(c + 1, s2, "}")
			If b > 0 Then
				s2 = VB.Left(s2, c - 1) & VB.Right(s2, Len(s2) - b)
			End If
		End If
		
		'cutting }} from the end
    b = VB.InStrRev(s2, "}", -1)
    If b > 0 Then
      s2 = VB.Left(s2, b - 1)
    End If
		
		'changing all \f0 but \f10 according to remap; Chr(1) marks a done reference until the end
    For c = l2 To 0 Step -1
      s2 = Replace(s2, "\f" & c, "\f" & Chr(1) & RemapArr(c), 1, -1)
    Next
    s2 = Replace(s2, "\f" & Chr(1), "\f")
		
		' joining rtf
		Join = s1 & s2
	End Function
	
  Function TableToArray(ByVal Src As String, ByRef n As Integer, ByRef Arr() As String) As Long
    q = VB.InStr(Src, "\f" & (n + 1))
    If q <> 0 Then
      n = n + 1
      ReDim Preserve Arr(n)
      ' This skips "{\f" and the number plus one more character, so "{\f0\fswiss Arial;}" is
      ' stored as "fswiss Arial;".
      q = q + Len("{\f" & n)
      m = VB.InStr(q + 1, Src, "}")

      Arr(n) = Mid(Src, q, m - q)
      q = TableToArray(Src, n, Arr)
    End If
    ' m is module-level, so every call returns the closing brace found by the innermost call that
    ' matched.
    TableToArray = m
  End Function

	' A copy of src with rows 0 to iRows and the same columns, for a table that has outgrown its
	' fixed row count.
	Friend Function grow_rows(ByVal src(,) As String, ByVal iRows As Integer) As String(,)
		Dim dst(iRows, UBound(src, 2)) As String
		Dim r As Integer
		Dim c As Integer
		For r = 0 To UBound(src, 1)
			For c = 0 To UBound(src, 2)
				dst(r, c) = src(r, c)
			Next
		Next
		Return dst
	End Function
End Module
