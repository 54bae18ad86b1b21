''' <summary>
''' A menu item that opens a modal window blocks the test until that window closes. Under Mono the file
''' dialogs, message boxes and input boxes are forms in Application.OpenForms, so a Windows Forms timer,
''' which ticks inside the modal loop, answers them.
''' </summary>
Friend Module Modal
	Public ReadOnly Dxf As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "layers.dxf")
	Public ReadOnly Tiff As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "pages.tif")

	' Hands the next modal window that opens to answer.
	Public Sub Answer(answer As Action(Of Form))
		Dim timer As New Timer With {.Interval = 50}
		AddHandler timer.Tick, Sub()
								   Dim window As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
								   If window Is Nothing Then Return
								   timer.Dispose()
								   answer(window)
							   End Sub
		timer.Start()
	End Sub

	Public Function AllControls(parent As Control) As IEnumerable(Of Control)
		Return parent.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(AllControls(child)))
	End Function

	Public Sub Click(window As Form, ParamArray texts() As String)
		AllControls(window).OfType(Of Button)().First(Function(button) texts.Contains(button.Text)).PerformClick()
	End Sub

	' Answers the next file dialog with a full path.
	Public Sub ChooseFile(path As String)
		Answer(Sub(dialog)
				   AllControls(dialog).OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = path
				   Click(dialog, "Open", "Save")
			   End Sub)
	End Sub

	' Answers the next input box with a value.
	Public Sub Type(value As String)
		Answer(Sub(box)
				   AllControls(box).OfType(Of TextBox)().First().Text = value
				   Click(box, "OK")
			   End Sub)
	End Sub

	' The main window, shown, with a document opened through File > Open.
	Public Function Opened(path As String) As RxClientViewSample
		Dim form As New RxClientViewSample()
		form.Show()
		ChooseFile(path)
		form.mnuOpen.PerformClick()
		Return form
	End Function

	Public Function DoubleClickAt(cell As Drawing.Rectangle) As MouseEventArgs
		Return New MouseEventArgs(MouseButtons.Left, 2, cell.X + 3, cell.Y + cell.Height \ 2, 0)
	End Function
End Module
