''' <summary>
''' Lists the pens that the main window puts in PenView, in its order. Double-clicking a row's Style,
''' Width or Color cell asks for the cell's new value; OK and Cancel close with their DialogResult.
''' </summary>
Friend Class PenDialog
	Inherits System.Windows.Forms.Form
	
	Public Sub PenView_MouseDoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PenView.MouseDoubleClick
		Dim hit As System.Windows.Forms.ListViewHitTestInfo = PenView.HitTest(eventArgs.Location)
		If hit.Item Is Nothing Or hit.SubItem Is Nothing Then Exit Sub
		' Column 0 is the pen number, which is not edited.
		Dim column As Integer = hit.Item.SubItems.IndexOf(hit.SubItem)
		If column < 1 Then Exit Sub
		' InputBox answers an empty string on Cancel, which leaves the cell as it was.
		Dim value As String = InputBox(PenView.Columns(column).Text & " of pen " & hit.Item.Text, Me.Text, hit.SubItem.Text.Trim())
		If value <> "" Then hit.SubItem.Text = value
	End Sub
End Class
