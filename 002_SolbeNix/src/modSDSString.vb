Module modSDSString
  Public Function SubstituteSQLWildcards(ByVal s As String) As String
'--------------------------
' Make the string acceptable for use in a query.
'--------------------------

  s = Replace(s, "\", "\\")              ' Backslash to double backslash.
    ' The backslash line above must run first, or the backslashes added by the escapes here would
    ' themselves be doubled.
    s = Replace(s, "_", "\_")              ' Underscore to backslash underscore.
  s = Replace(s, "%", "\%")              ' Percent to backslash percent.
  ' Literal % and _ are escaped before * and ! are turned into them, so only the user's wildcards
  ' stay active. For example, "5%*" becomes "5\%%".
  s = Replace(s, "*", "%")               ' Star to percent.
  s = Replace(s, "!", "_")               ' Exclamation mark to underscore.

  SubstituteSQLWildcards = s

End Function

Public Function StripExtraWhiteSpace(ByVal s As String) As String
'--------------------------
' Strip white space and make 
' word breaks as single spaces.
'--------------------------

  Dim sChunks() As String
  Dim vChunk As Object

  ' Control characters become spaces so the Split below treats them as word breaks.
  s = Replace(s, vbCr, " ")
  s = Replace(s, vbLf, " ")
  s = Replace(s, vbTab, " ")
  s = Replace(s, vbNullChar, " ")
  s = Replace(s, vbBack, " ")
  s = Replace(s, vbFormFeed, " ")
  s = Replace(s, vbVerticalTab, " ")

  s = Trim(s)

  sChunks = Split(s, " ")
  s = ""
  For Each vChunk In sChunks
    ' Runs of spaces leave empty chunks, and skipping them collapses each run to one space. Blank
    ' input returns "".
    If Len(vChunk) > 0 Then
      If Len(s) = 0 Then
        s = CStr(vChunk)
      Else
        s = s & " " & vChunk
      End If
    End If
  Next vChunk

  StripExtraWhiteSpace = s

End Function

Function IsYear(ByVal s As String) As Boolean
'--------------------------
' Checks for valid year input.
' Allow for astronomical years.
' Will reject blank string.
' Returns True or False.
'--------------------------

  Dim nLow As Short
  Dim nEnd As Short
  Dim nAsc As Integer
  Dim nStart As Integer
  Dim nPosition As Integer

  ' Only four characters, or five starting with a minus sign, get past this check. Anything else
  ' fails, including a blank string.
  If Len(s) <> 4 Then
    If Len(s) = 5 Then
      If Left(s, 1) = "-" Then  ' Make sure it is not another punctuation.
        nStart = 2
      Else
        IsYear = False
        Exit Function
      End If
    Else
      IsYear = False
      Exit Function
    End If
  Else
    nStart = 1
  End If

  nLow = Asc("0")             ' Note: Replace these (or add another) bracketing
  nEnd = Asc("9")             ' tests if you want to allow letters as well.

  For nPosition = nStart To Len(s)
    nAsc = Asc(Mid(s, nPosition, 1))
    If nAsc < nLow Or nAsc > nEnd Then
      IsYear = False
      Exit Function
    End If
  Next nPosition

  ' Zero is rejected, so "0000" fails even though its digits pass.
  If (Val(s) < -4713#) Or (Val(s) > 9999#) Or (Val(s) = 0) Then
    IsYear = False
  Else
    IsYear = True
  End If

End Function

End Module
