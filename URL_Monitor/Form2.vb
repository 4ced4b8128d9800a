''' <summary>
''' Acts as a control panel placed beside Form1, turning each button click into a call on Form1.
''' Start and stop buttons pass either the list box's selected index or the fixed value -1, and file
''' buttons pass a path chosen in a dialog; the form holds no state of its own.
''' </summary>
Public Class Form2
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' SelectedIndex is -1 when nothing is selected, and then no monitor is started.
        If Not ListBox1.SelectedIndex = -1 Then
            Form1.urlstart(ListBox1.SelectedIndex)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Passes -1 without looking at the selection, leaving its meaning to Form1.urlstart.
        Form1.urlstart(-1)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SaveFileDialog1.InitialDirectory = Application.StartupPath
        ' Only an OK result hands the path to Form1.savelist, so cancelling saves nothing.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Form1.savelist(SaveFileDialog1.FileName)
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        ' Cancelling the dialog skips Form1.loadlist entirely.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Form1.loadlist(OpenFileDialog1.FileName)
        End If
    End Sub
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sits 10 pixels right of Form1's right edge; e.g. Left 100 and Width 400 give 510.
        Me.Left = Form1.Left + Form1.Width + 10
        Me.Top = Form1.Top
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Like Button2, sends -1 regardless of the list box selection.
        Form1.stopmon(-1)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Stops nothing when nothing is selected.
        If Not ListBox1.SelectedIndex = -1 Then
            Form1.stopmon(ListBox1.SelectedIndex)
        End If
    End Sub
End Class
