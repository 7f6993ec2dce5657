Public Class Form3

    Private Sub btnDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonate.Click
        Call display_website("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    Private Sub btnCLose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' MouseDown fires for every mouse button and all of them are passed on, so Display must pick
    ''' out the right click itself.
    ''' </summary>
    Private Sub rtbChat_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbChat.MouseDown
        RtbContextMenu1.Display(rtbChat, e)
    End Sub

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The chat of the open file: each line, after the time prefix that analyzecondumpfile
        ' strips, in which a player's name is followed by ": ". "Map: " lines are not chat.
        Dim linetext As String
        Dim chat As String = ""
        For Each linetext In System.IO.File.ReadAllLines(Form1.OpenFileDialog1.FileName)
            If Mid$(linetext, 20, 3) = " : " Then linetext = Mid$(linetext, 23)
            If InStr(linetext, ": ") > 1 And InStr(1, linetext, "Map: ", CompareMethod.Text) <> 1 Then chat = chat & linetext & vbLf
        Next
        rtbChat.Text = chat
    End Sub
End Class
