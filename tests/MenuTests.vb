''' <summary>
''' Each job of the main window, driven through its menu items against the stand-in viewer.
''' </summary>
Public Class MenuTests
	''' <summary>
	''' Width equal to the form's client width and Bottom equal to its client height show that the
	''' main window stretches the viewer across its client area and down to the bottom edge; the
	''' viewer's top is not checked.
	''' </summary>
	<Fact> Public Sub StartConfiguresAndSizesTheViewerAndChecksItsRasterScaling()
		Using form As New RxClientViewSample()
			form.Show()
			Dim viewer = form.RxClientView1
			Assert.Equal("", viewer.ISAPIURL)
			Assert.EndsWith("RxClientView.txt", viewer.TextFileUrl)
			Assert.Equal("RxHighX", viewer.InstalledVersion)
			Assert.Equal(form.ClientSize.Width, viewer.Width)
			Assert.Equal(form.ClientSize.Height, viewer.Bottom)
			Assert.Equal({True, False, False}, {form.mnuRSNormal.Checked, form.mnuRSScaleToGray.Checked, form.mnuRSPB.Checked})
		End Using
	End Sub

	''' <summary>
	''' There is no Using block because the form is needed after the click. Closing a shown,
	''' non-modal form disposes it, so IsDisposed being true shows that Exit closed the window.
	''' </summary>
	<Fact> Public Sub ExitClosesTheWindow()
		Dim form As New RxClientViewSample()
		form.Show()
		form.mnuExit.PerformClick()
		Assert.True(form.IsDisposed)
	End Sub

	<Fact> Public Sub OpenMakesTheChosenFileActive()
		Using form = Opened(Dxf)
			' The state line starts with the file name alone, with no overlay joined by " + ".
			' FileLayers counts the LAYER entries read from the test drawing, which has three.
			Assert.StartsWith("layers.dxf |", form.RxClientView1.Text)
			Assert.Equal(3, form.RxClientView1.FileLayers)
		End Using
	End Sub

	<Fact> Public Sub CloseClosesTheActiveDocument()
		Using form = Opened(Dxf)
			form.mnuClose.PerformClick()
			' Close passes an empty file name and an empty layer list, so the state line falls
			' back to "no document" and the layer count drops to 0.
			Assert.StartsWith("no document |", form.RxClientView1.Text)
			Assert.Equal(0, form.RxClientView1.FileLayers)
		End Using
	End Sub

	<Fact> Public Sub SaveAsSavesTheActiveDocumentUnderTheChosenName()
		' A fresh GUID name in the temp folder keeps repeated or parallel runs from meeting an
		' existing file.
		Dim target = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".dxf")
		Using form = Opened(Dxf)
			' The answer is queued before the click because the save dialog blocks PerformClick
			' until it is closed.
			ChooseFile(target)
			form.mnuSaveAs.PerformClick()
		End Using
		' The bytes are compared only after the form is disposed. Save As copies the open file
		' unchanged, so the target must equal the test drawing byte for byte.
		Assert.Equal(IO.File.ReadAllBytes(Dxf), IO.File.ReadAllBytes(target))
		IO.File.Delete(target)
	End Sub

	<Fact> Public Sub OverlayLaysTheChosenFileOverTheActiveDocument()
		Using form = Opened(Dxf)
			ChooseFile(Tiff)
			form.mnuOverlay.PerformClick()
			Assert.StartsWith("layers.dxf + pages.tif |", form.RxClientView1.Text)
		End Using
	End Sub

	<Fact> Public Sub InformationItemsOpenTheViewersBoxes()
		Using form = Opened(Dxf)
			Dim captions As New List(Of String)
			' One answer is queued before each item, because each box blocks its click. The answer
			' closes the box with OK, which lets the next item's click run, so the captions come
			' back in click order.
			For Each item In {form.mnuFileInformation, form.mnuMarkupPref, form.mnuFilterSettings, form.mnuAbout}
				Answer(Sub(box)
						   captions.Add(box.Text)
						   Click(box, "OK")
					   End Sub)
				item.PerformClick()
			Next
			Assert.Equal({"File Information", "Markup Preferences", "Filter Settings", "About"}, captions)
		End Using
	End Sub

	<Fact> Public Sub PrintUsesA4LandscapeOnlyForADocumentWiderThanTall()
		Using form = Opened(Dxf)
			form.mnuPrint.PerformClick()
			' The test drawing's extents are 400 wide by 200 high, as the zoom test also uses.
			' Wider than tall gives A4 landscape, 297 x 210 mm. Centre 1, portion 2 and scale type
			' 0 are the print settings the main window gives the viewer.
			Assert.EndsWith("last print: 297 x 210 mm on '" & form.RxClientView1.DefaultPrinterName & "', centre 1, portion 2, scale type 0", form.RxClientView1.Text)
			' The test TIFF is square.
			ChooseFile(Tiff)
			form.mnuOpen.PerformClick()
			form.mnuPrint.PerformClick()
			Assert.Contains("last print: 210 x 297 mm", form.RxClientView1.Text)
		End Using
	End Sub

	<Fact> Public Sub BarItemsToggleBetweenOneAndZeroAndLeaveOtherValues()
		Using form As New RxClientViewSample()
			form.Show()
			Dim viewer = form.RxClientView1
			' The viewer starts every bar at 1, so one click must give 0 and a second click 1
			' again.
			For Each bar In {(form.mnuMenu, enumCommandBars.rxcbMenuBar), (form.mnuCntrlToolBar, enumCommandBars.rxcbControlToolbar), (form.mnuMrkUpToolbar, enumCommandBars.rxcbMarkupToolbar), (form.mnuMeasureToolbar, enumCommandBars.rxcbMeasureToolbar)}
				bar.Item1.PerformClick()
				Assert.Equal(0, viewer.get_ShowCommandBar(bar.Item2))
				bar.Item1.PerformClick()
				Assert.Equal(1, viewer.get_ShowCommandBar(bar.Item2))
			Next
			AssertToggles(form.mnuStatusBar, viewer, "StatusBar")
			' A value that is neither 0 nor 1 must survive a click unchanged.
			viewer.set_ShowCommandBar(enumCommandBars.rxcbMenuBar, 2)
			form.mnuMenu.PerformClick()
			Assert.Equal(2, viewer.get_ShowCommandBar(enumCommandBars.rxcbMenuBar))
		End Using
	End Sub

	<Fact> Public Sub FlipBirdseyeAndMagnifierToggleBetweenOneAndZeroAndLeaveOtherValues()
		Using form As New RxClientViewSample()
			form.Show()
			AssertToggles(form.mnuFlipX, form.RxClientView1, "FlipX")
			AssertToggles(form.mnuFlipY, form.RxClientView1, "FlipY")
			AssertToggles(form.mnuBirdseye, form.RxClientView1, "BirdseyeEnable")
			AssertToggles(form.mnuMagnifyer, form.RxClientView1, "MagnifierEnable")
		End Using
	End Sub

	Private Sub AssertToggles(item As ToolStripMenuItem, viewer As Object, setting As String)
		' CallByName reads and writes the property late-bound by its name, so one helper serves
		' every 0/1 setting. "1 - start" is the other value: start 1 expects 0 after one click and
		' 1 after two. Setting 5 then checks that a click leaves a value outside 0 and 1 alone.
		Dim start As Integer = CallByName(viewer, setting, CallType.Get)
		item.PerformClick()
		Assert.Equal(1 - start, CallByName(viewer, setting, CallType.Get))
		item.PerformClick()
		Assert.Equal(start, CallByName(viewer, setting, CallType.Get))
		CallByName(viewer, setting, CallType.Let, 5)
		item.PerformClick()
		Assert.Equal(5, CallByName(viewer, setting, CallType.Get))
	End Sub

	<Fact> Public Sub ListBarItemsHideTheirPanes()
		Using form As New RxClientViewSample()
			form.Show()
			For Each item In {form.mnuPagesListBar, form.mnuBlocksListBar, form.mnuLayerListBar, form.mnuLayoutListBar, form.mnuMarkupListBar}
				item.PerformClick()
			Next
			' With every pane hidden, "panes: " is joined with an empty list and followed by the "
			' | " separator, which gives the two spaces.
			Assert.Contains("| panes:  |", form.RxClientView1.Text)
		End Using
	End Sub

	<Fact> Public Sub ZoomItemsZoomTheViewer()
		Using form = Opened(Dxf)
			Dim viewer = form.RxClientView1
			' 400 and 200 are the test drawing's width and height. For example, an 800 by 300
			' client area would give 2 by width, 1.5 by height, and 1.5 for Zoom All, the smaller
			' of the two.
			Dim byWidth = viewer.ClientSize.Width / 400, byHeight = viewer.ClientSize.Height / 200
			' The steps build on one another: in gives 2 and then 4, out halves 4 to 2, and 1:1
			' resets to 1 before the fitted zooms.
			For Each zoom In {(form.mnuZoomin, 2), (form.mnuZoomin, 4), (form.mnuZoomout, 2), (form.mnuZoom11, 1), (form.mnuZoomWidth, byWidth), (form.mnuZoomheight, byHeight), (form.mnuZoomAll, Math.Min(byWidth, byHeight))}
				zoom.Item1.PerformClick()
				' Rounding to 3 places matches the rounding the state line uses, so fitted zooms
				' such as 1.3333 compare equal as text.
				Assert.Contains("| zoom " & Math.Round(zoom.Item2, 3) & " |", viewer.Text)
			Next
		End Using
	End Sub

	<Fact> Public Sub MouseActionItemsSetTheViewersMouseAction()
		Using form As New RxClientViewSample()
			form.Show()
			For Each action In {(form.mnuZoomWindow, "rxmaZoomWindow"), (form.mnuPan, "rxmaPan"), (form.mnuMeasure, "rxmaMeasure")}
				action.Item1.PerformClick()
				Assert.Contains("| mouse " & action.Item2 & " |", form.RxClientView1.Text)
			Next
		End Using
	End Sub

	<Fact> Public Sub PageDownAndUpStayWithinThePages()
		Using form = Opened(Tiff)
			' The test TIFF has three pages, 0 to 2. Two Page Down clicks reach page 2 and a third
			' stays there; Page Up then goes back to 1 and 0 and stays at 0.
			For Each page In {1, 2, 2}
				form.mnuPageDwn.PerformClick()
				Assert.Equal(page, form.RxClientView1.ActivePage)
			Next
			For Each page In {1, 0, 0}
				form.mnuPageUp.PerformClick()
				Assert.Equal(page, form.RxClientView1.ActivePage)
			Next
		End Using
	End Sub

	<Fact> Public Sub RotateItemsSetTheRotation()
		Using form As New RxClientViewSample()
			form.Show()
			For Each rotation In {(form.mnuRotate90, 90), (form.mnuRotate180, 180), (form.mnuRotate270, 270), (form.mnuRotate0, 0)}
				rotation.Item1.PerformClick()
				Assert.Equal(rotation.Item2, form.RxClientView1.Rotation)
			Next
		End Using
	End Sub

	<Fact> Public Sub RasterScalingItemsSetTheScaleTypeAndCheckOnlyThemselves()
		Using form As New RxClientViewSample()
			form.Show()
			Dim items = {form.mnuRSNormal, form.mnuRSScaleToGray, form.mnuRSPB}
			Dim types = {enumRasterScale.rxrsANDwithForeground, enumRasterScale.rxrsSetToGray, enumRasterScale.rxrsSetToForeground}
			' The items are clicked in the order 1, 2, 0, so each one is chosen while another is
			' checked. For example, choosing 2 expects Set To Foreground and the checks {False,
			' False, True}.
			For Each chosen In {1, 2, 0}
				items(chosen).PerformClick()
				Assert.Equal(types(chosen), form.RxClientView1.RasterScaleType)
				Assert.Equal({chosen = 0, chosen = 1, chosen = 2}, items.Select(Function(item) item.Checked))
			Next
		End Using
	End Sub

	<Fact> Public Sub VectorLayersWritesTheSwitchedStatesBackOnOkOnly()
		Using form = Opened(Dxf)
			Dim viewer = form.RxClientView1
			SwitchLayers(form, {0, 2}, "OK")
			' Double-clicking flips a row's cell between "On" and "Off". Row 0 ending at 0 means
			' it started on, and row 2 ending at 1 means it started off, so the drawing's layers
			' start as 1, 1, 0.
			Assert.Equal({0, 1, 1}, {viewer.get_FileLayerState(0), viewer.get_FileLayerState(1), viewer.get_FileLayerState(2)})
			SwitchLayers(form, {1}, "Cancel")
			' Cancel discards the switch of row 1, so the states stay as OK last wrote them.
			Assert.Equal({0, 1, 1}, {viewer.get_FileLayerState(0), viewer.get_FileLayerState(1), viewer.get_FileLayerState(2)})
			' A state other than 0 and 1 shows an empty State cell, which OK writes back as 0.
			viewer.set_FileLayerState(2, 2)
			SwitchLayers(form, {}, "OK")
			Assert.Equal({0, 1, 0}, {viewer.get_FileLayerState(0), viewer.get_FileLayerState(1), viewer.get_FileLayerState(2)})
		End Using
	End Sub

	Private Sub SwitchLayers(form As RxClientViewSample, rows() As Integer, button As String)
		Answer(Sub(window)
				   Dim dialog = CType(window, LayersDialog)
				   ' The columns are number, name, colour and state. Row 1 is never switched under
				   ' OK, so it reads "On" in every dialog this test opens.
				   Assert.Equal({"1", "WALLS", "255", "On"}, dialog.LayerView.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text.Trim()))
				   For Each row In rows
					   ' The handler is called directly with synthetic arguments. DoubleClickAt
					   ' aims 3 pixels inside the row's left edge at half its height, which is
					   ' where GetItemAt finds the row.
					   dialog.LayerView_MouseDoubleClick(dialog.LayerView, DoubleClickAt(dialog.LayerView.Items(row).Bounds))
				   Next
				   Click(dialog, button)
			   End Sub)
		form.mnuVectorLayers.PerformClick()
	End Sub

	<Fact> Public Sub PenTableWritesEditedPensBackOnOkAndRestoresTheViewersOwnOnCancel()
		Using form As New RxClientViewSample()
			form.Show()
			Dim viewer = form.RxClientView1
			Dim ownColor = viewer.get_PenColor(5)
			' Each edit is a (pen, column, value) triple. Column 2 is Width, and column 3 is Color
			' given as an OLE colour number, where 255 is pure red.
			EditPens(form, {(2, 2, "0.5"), (5, 3, "255")}, "OK")
			Assert.Equal(0.5, viewer.get_PenWidth(2))
			' The colours are compared by ToArgb because Color equality also compares whether a
			' colour is named, and a colour made from an OLE number can differ in that from the
			' viewer's own.
			Assert.Equal(Drawing.ColorTranslator.FromOle(255).ToArgb(), viewer.get_PenColor(5).ToArgb())
			Assert.Equal(1, viewer.PenTableEnable)
			EditPens(form, {(3, 2, "7")}, "Cancel")
			Assert.Equal(0, viewer.PenTableEnable)
			' Cancel discards the edit of pen 3 and restores the viewer's own pens: both widths go
			' back to 0, pen 5 gets its own colour again, and the pen table is switched off.
			Assert.Equal({0.0, 0.0}, {viewer.get_PenWidth(2), viewer.get_PenWidth(3)})
			Assert.Equal(ownColor, viewer.get_PenColor(5))
		End Using
	End Sub

	' Double-clicks each (row, column) cell of the pen dialog, answers its input box with the value, then presses button.
	Private Sub EditPens(form As RxClientViewSample, edits() As (Row As Integer, Column As Integer, Value As String), button As String)
		Answer(Sub(window)
				   Dim dialog = CType(window, PenDialog)
				   Assert.Equal(form.RxClientView1.PenTablePens, dialog.PenView.Items.Count)
				   For Each edit In edits
					   ' Each input box blocks the double-click that opens it, so its answer must
					   ' be queued before that double-click.
					   Type(edit.Value)
					   dialog.PenView_MouseDoubleClick(dialog.PenView, DoubleClickAt(dialog.PenView.Items(edit.Row).SubItems(edit.Column).Bounds))
				   Next
				   Click(dialog, button)
			   End Sub)
		form.mnuPenTable.PerformClick()
	End Sub
End Class
