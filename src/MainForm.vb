''' <summary>
''' Builds one row per game requirement kind, with this PC's value where a PC kind of the same name
''' exists, and fills in a typed title's values when Check is clicked. The click reads each row's
''' text back as a kind, so the rows from Load must come first.
''' </summary>
Public Class MainForm

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pc As New PCRequirements
        For Each part As GameRequirements.Type In [Enum].GetValues(GetType(GameRequirements.Type))
            Dim row As ListViewItem = RequirementsList.Items.Add(part.ToString())
            ' This empty cell keeps column 1 free for the game value, so the PC value lands in
            ' column 2.
            row.SubItems.Add("")
            If [Enum].IsDefined(GetType(PCRequirements.Type), part.ToString()) Then
                row.SubItems.Add(pc.Requirement([Enum].Parse(GetType(PCRequirements.Type), part.ToString())))
            End If
        Next
    End Sub

    Private Sub CheckButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckButton.Click
        Try
            For Each row As ListViewItem In RequirementsList.Items
                row.SubItems(1).Text = GameRequirements.Requirement(TitleBox.Text, [Enum].Parse(GetType(GameRequirements.Type), row.Text))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
