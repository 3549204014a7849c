' The form finds a .jxl file under a root folder, converts it to an .INP file beside it and
' renames the source to .bakjxl. A search fills the file box with a path relative to the root, and
' the Go button joins the root and that path again. Hiding the form starts a timer that searches
' on each tick and shows the form once a file turns up, with a leading "<" marking placeholder
' text. The root is loaded from a config setting when the form loads and saved only by the Exit
' button.
Imports DaldaRix
Imports System.IO
Public Class Form1


    Private _sMyFolder As String

    Public Shared Sub Main()
        Application.Run(My.Forms.Form1)

    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        Dim jxl As New DaldaRix.pelritoExporter
        Dim sSource As String
        Dim sDest As String
        Dim sOrig As String

        ' Placeholder text such as "<None>" or "<Done>" names no existing file, so it fails the
        ' File.Exists check and nothing happens.
        sSource = txtRoot.Text & "\" & txtFile.Text


        If File.Exists(sSource) Then

            ' For example, root C:\data and file a\b.jxl give C:\data\a\b.INP.
            sDest = System.IO.Path.ChangeExtension(sSource, ".INP")
            jxl.GoConvertToINP(sSource, sDest)

            sOrig = System.IO.Path.ChangeExtension(sSource, ".bakjxl")
            ' After the rename, the source no longer matches the *.jxl search, so later searches
            ' and timer ticks won't pick it up again.
            pelritoUtils.RenameFile(sSource, sOrig)

            txtFile.Text = "<Done>"

        Else
            ' nothing to do.
        End If



    End Sub

    Private Sub RestoreSettings()
        txtRoot.Text = pelritoUtils.GetConfigSetting("MXEXPORTROOT")
    End Sub

    Private Sub SaveSettings()
        pelritoUtils.SetConfigSetting("MXEXPORTROOT", txtRoot.Text)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sMyDaldarixFolder As String = pelritoUtils.GetMyDaldarixFolder()

        ' CreateDirectory does nothing when the folder already exists.
        Directory.CreateDirectory(sMyDaldarixFolder)
        RestoreSettings()

    End Sub


    Private Sub btnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHide.Click
        Me.Hide()
        ' From here Timer1_Tick keeps searching until a match shows the form again.
        Timer1.Enabled = True
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        SaveSettings()
        Me.Close()
    End Sub

    Private Sub SearchFolder(ByVal sSearchFolder As String)
        Dim listFiles() As String
        Dim listFolders() As String
        Dim sFolder As String
        Dim sFile As String

        If Directory.Exists(sSearchFolder) Then
            listFolders = Directory.GetDirectories(sSearchFolder)

            For Each sFolder In listFolders
                SearchFolder(sFolder)
            Next

            listFiles = Directory.GetFiles(sSearchFolder, "*.jxl")

            For Each sFile In listFiles
                ' Each match overwrites the box, and files are listed after the subfolders, so a
                ' file in the outermost folder wins. The root, less any trailing separator, plus one
                ' separator is cut off to leave a relative path, which btnGo_Click rejoins.
                txtFile.Text = sFile.Substring(txtRoot.Text.TrimEnd("\"c, "/"c).Length + 1)
            Next

        End If

    End Sub

    Private Sub SearchNow()
        txtFile.Text = "<None>"
        SearchFolder(txtRoot.Text)
    End Sub


    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        SearchNow()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        SearchNow()
        ' SearchNow first resets the box to "<None>", so only a path written by SearchFolder fails
        ' this test.
        If txtFile.Text.StartsWith("<") Then
            ' still no file found
        Else
            ' file found
            Me.Show()
            Timer1.Enabled = False

        End If
    End Sub
End Class
