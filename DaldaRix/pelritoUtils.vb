' The user's Daldarix folder, the program's settings kept in it, and the renaming of a job file.
Public Class pelritoUtils

    Public Shared Function GetMyDaldarixFolder() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Daldarix")
    End Function

    Private Shared Function SettingsFile() As String
        Return Path.Combine(GetMyDaldarixFolder(), "Settings.txt")
    End Function

    ' A "NAME=value" line a setting; a name never set gives "".
    Public Shared Function GetConfigSetting(ByVal sName As String) As String
        Dim sFile As String = SettingsFile()

        If File.Exists(sFile) Then
            For Each sLine As String In File.ReadAllLines(sFile)
                If sLine.StartsWith(sName & "=") Then Return sLine.Substring(sName.Length + 1)
            Next
        End If
        Return ""
    End Function

    Public Shared Sub SetConfigSetting(ByVal sName As String, ByVal sValue As String)
        Dim sFile As String = SettingsFile()
        Dim listLines As New List(Of String)

        If File.Exists(sFile) Then listLines.AddRange(File.ReadAllLines(sFile))
        listLines.RemoveAll(Function(sLine) sLine.StartsWith(sName & "="))
        listLines.Add(sName & "=" & sValue)
        File.WriteAllLines(sFile, listLines)
    End Sub

    ' A file already at sTo is replaced, so the same job can be converted again.
    Public Shared Sub RenameFile(ByVal sFrom As String, ByVal sTo As String)
        If File.Exists(sTo) Then File.Delete(sTo)
        File.Move(sFrom, sTo)
    End Sub

End Class
