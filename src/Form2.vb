''' <summary>
''' Shows a fixed help text in a rich text box when the form loads, explaining how to produce a
''' console dump or log file for the analyzer to read. It also offers two buttons: one passes a
''' donation page address to display_website, the other closes the form. The form keeps no state of
''' its own, and the text is rebuilt on every load.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iHelp_string As String

        ' Lines are joined with vbCr, and a doubled vbCr leaves a blank line between paragraphs.
        ' Doubled quotes inside the literals put quote marks into the shown text, such as around
        ' the autoexec.cfg setting values.
        iHelp_string = "ETQW Game Stats Analyzer opens a console text or log file and analyzes all the obituary information following the 'All Stats Cleared' line." & vbCr & vbCr & _
        " Step 1 - Play ETQW or Replay demos." & vbCr & _
        " Step 2 - Before exiting the game, press ~ to open the game console." & vbCr & _
        " Step 3 - Type 'condump filename' and press Enter." & vbCr & _
        " Step 4 - Close teh console." & vbCr & _
        " Step 5 - Run ETQW Game Stats Analyzer and Open the saved file." & vbCr & vbCr & _
        "Or, you can add the following three lines to your autoexec.cfg to automatically save a console log everytime you play. A log file contains the same obituary information as a condump." & vbCr & vbCr & _
        "set logtimestamps ""0""" & vbCr & _
        "seta logfile ""2""" & vbCr & _
        "seta logFileName ""console_$Y-$M-$D_$h.$m.$s.log""" & vbCr & vbCr & _
        "There are two versions of The Data Brain, Pro and Pub." & vbCr & vbCr & _
        "The Pro version requires two unique clan tags, one per team. Clan Totals and Team Kills are not accurate when there are more than two clan tags. The clan tags must be two or more characters in length and positioned to the left of each player's name. If you have a nonconformist with a different clan tag, you will have to use a program like WordPad to globally search and replace it." & vbCr & vbCr & _
        "The Pub version does not use clan tags. Instead the teams are just GDF and Strogg.  It uses the ""joined the Strogg"", ""joined the GDF"" and the ""is now know as"" lines to determine the team Team Totals and Team Kills. The Pub version has not been released yet." & vbCr & vbCr & _
        "The Data Brain was written by Q-u-i-l-L of FendaRix.example." & vbCr & vbCr & _
        """I have the data brain. Now I know more about you than your own mother, ha, ha!"" ""Quill, you need to share, not fight."" ""Oh, mom, do I hafta?"" ""Don't be selfish."" ""OK."" " & vbCr & vbCr & _
        "Would you like to play with the data brain too? Be careful, it's squirmy. Let me cut you a slice." & vbCr & vbCr & _
        """I did what you said, mom. Can I have my supper now?""" & vbCr & vbCr & _
        "Please, donate to Quill's supper fund. Stroyent ain't cheap. ""What, stroyent again?"""

        ' Assigning Text replaces whatever the box already held, so each load shows the help once
        ' rather than appending another copy.
        rtbHelp.Text = iHelp_string
    End Sub

    Private Sub btnDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonate.Click
        ' The whole address goes to display_website as one string; how the page is opened is left
        ' to that routine.
        Call display_website("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    Private Sub btnCLose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLose.Click
        Me.Close()
    End Sub
End Class
