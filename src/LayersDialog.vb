''' <summary>
''' Lists the layers that the main window puts in LayerView, in its order. Double-clicking a row
''' switches its State cell between "On" and "Off"; OK and Cancel close with their DialogResult.
''' </summary>
Friend Class LayersDialog
	Inherits System.Windows.Forms.Form
	
	Public Sub LayerView_MouseDoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LayerView.MouseDoubleClick
		Dim item As System.Windows.Forms.ListViewItem = LayerView.GetItemAt(eventArgs.X, eventArgs.Y)
		If item Is Nothing Then Exit Sub
		If item.SubItems.Item(3).Text = "On" Then
			item.SubItems.Item(3).Text = "Off"
		Else
			item.SubItems.Item(3).Text = "On"
		End If
	End Sub
End Class
