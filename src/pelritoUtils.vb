''' <summary>
''' Helpers that frmMain calls: the platform, the program's folders, a plain text settings file
''' of NAME=VALUE lines, and the fields of a separated line.
''' </summary>
Module pelritoUtils

  Public Function isPC() As Boolean
    ' True on every platform except Windows CE.
    Return Environment.OSVersion.Platform <> PlatformID.WinCE
  End Function

  Public Function GetTempFolder() As String
    ' Trailing separators are trimmed so callers can append their own separator and file name.
    Return System.IO.Path.GetTempPath().TrimEnd(System.IO.Path.DirectorySeparatorChar)
  End Function

  Public Function GetMyDaldarixFolder() As String
    Dim sFolder As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Daldarix")
    ' CreateDirectory does nothing when the folder already exists, so every call returns a folder
    ' that exists.
    System.IO.Directory.CreateDirectory(sFolder)
    Return sFolder
  End Function

  Public Sub SetSetting(ByVal sName As String, ByVal sValue As String, ByVal sConfigFile As String)
    Dim lines As New List(Of String)
    If System.IO.File.Exists(sConfigFile) Then
      lines.AddRange(System.IO.File.ReadAllLines(sConfigFile))
    End If
    ' The '=' in the prefix keeps name A from matching a line for AB; only the first matching line
    ' is rewritten, other lines keep their order, and a new name goes at the end.
    Dim i As Integer = lines.FindIndex(Function(s) s.StartsWith(sName & "="))
    If i < 0 Then
      lines.Add(sName & "=" & sValue)
    Else
      lines(i) = sName & "=" & sValue
    End If
    System.IO.File.WriteAllLines(sConfigFile, lines)
  End Sub

  Public Function GetSetting(ByVal sName As String, ByVal sConfigFile As String, ByVal sDefault As String) As String
    If System.IO.File.Exists(sConfigFile) Then
      For Each sLine As String In System.IO.File.ReadAllLines(sConfigFile)
        If sLine.StartsWith(sName & "=") Then
          ' Everything after NAME= is the value, so reading X from the line X=1=2 gives 1=2.
          Return sLine.Substring(sName.Length + 1)
        End If
      Next
    End If
    Return sDefault
  End Function

  Public Function getCSVFieldI(ByVal iField As Integer, ByVal sLine As String, ByVal sSep As String) As Integer
    ' iField counts from zero: "3;4;5" split on ";" with iField 1 gives 4.
    Return CInt(Split(sLine, sSep)(iField))
  End Function

  Public Function getCharCount(ByVal sText As String, ByVal sChar As String) As Integer
    ' The number of pieces minus one is the count: "a,b,c" split on "," has indexes 0 to 2, so 2.
    Return UBound(Split(sText, sChar))
  End Function
End Module
