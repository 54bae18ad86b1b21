''' <summary>
''' Hosts the RxClientView1 control on a form and links each menu item's Click handler to one of its
''' properties or methods. Load makes the control fill the form's client area and sets the
''' raster-scale check marks from the control's current value. The three raster-scale handlers then
''' keep those marks in step. Most handlers make one call or toggle an integer property between 0
''' and 1. The pen-table and vector-layer handlers are round trips: each fills a ListView on a
''' separate dialog from the control, shows the dialog modally, writes the edited rows back by row
''' index when the result calls for it, and then redraws.
''' </summary>
Friend Class RxClientViewSample
	Inherits System.Windows.Forms.Form
	
	
	
	''' <summary>
	''' The control is sized once here from ClientRectangle, with its top-left corner at the form's
	''' origin, so it covers the client area as it is at load time.
	''' </summary>
	Private Sub RxClientViewSample_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		RxClientView1.ISAPIURL = ""
		RxClientView1.TextFileUrl = "c:\programfiler\obnetix\rxsdk\RxClientView\RxClientView.txt"
		RxClientView1.InstalledVersion = "RxHighX"
		
		' Display should match viewport
		RxClientView1.Height = Me.ClientRectangle.Height
		RxClientView1.Width = Me.ClientRectangle.Width
		RxClientView1.Top = 0
		RxClientView1.Left = 0
		
		' Only the three listed raster-scale values set a check mark; any other value leaves all
		' three items unchecked until one of them is clicked.
		Select Case RxClientView1.RasterScaleType
			Case RXCLIENTVIEWLib.enumRasterScale.rxrsANDwithForeground
				mnuRSNormal.Checked = True
			Case RXCLIENTVIEWLib.enumRasterScale.rxrsSetToForeground
				mnuRSPB.Checked = True
			Case RXCLIENTVIEWLib.enumRasterScale.rxrsSetToGray
				mnuRSScaleToGray.Checked = True
		End Select
		
	End Sub
	
	Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click
		RxClientView1.AboutBox()
	End Sub
	Public Sub mnuBirdseye_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBirdseye.Click
		' Flips between 1 and 0; a value other than these two matches neither branch and is left
		' as it is. The flip, magnifier, status bar, menu bar and toolbar handlers follow the same
		' pattern.
		If RxClientView1.BirdseyeEnable = 1 Then
			RxClientView1.BirdseyeEnable = 0
		ElseIf RxClientView1.BirdseyeEnable = 0 Then 
			RxClientView1.BirdseyeEnable = 1
		End If
	End Sub
	Public Sub mnuBlocksListBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBlocksListBar.Click
		' Always passes 0 for this pane instead of reading and flipping its state as the
		' command-bar handlers do, so repeated clicks send the same value. The other list-bar
		' handlers work the same way.
		RxClientView1.set_ShowPane(RXCLIENTVIEWLib.enumPanes.rxpaneBlocks, 0)
	End Sub
	Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
		RxClientView1.FileCloseActive()
	End Sub
	Public Sub mnuCntrlToolBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCntrlToolBar.Click
		' When the first test fails, get_ShowCommandBar is read a second time for the 0 test.
		If RxClientView1.get_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbControlToolbar) = 1 Then
			RxClientView1.set_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbControlToolbar, 0)
		ElseIf RxClientView1.get_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbControlToolbar) = 0 Then 
			RxClientView1.set_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbControlToolbar, 1)
		End If
	End Sub
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		Me.Close()
	End Sub
	
	Public Sub mnuFileInformation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileInformation.Click
		RxClientView1.FileInfoDialog()
	End Sub
	Public Sub mnuFilterSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilterSettings.Click
		RxClientView1.FilterInfoDialog()
	End Sub
	Public Sub mnuFlipX_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFlipX.Click
		If RxClientView1.FlipX = 1 Then
			RxClientView1.FlipX = 0
		ElseIf RxClientView1.FlipX = 0 Then 
			RxClientView1.FlipX = 1
		End If
	End Sub
	Public Sub mnuFlipY_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFlipY.Click
		If RxClientView1.FlipY = 1 Then
			RxClientView1.FlipY = 0
		ElseIf RxClientView1.FlipY = 0 Then 
			RxClientView1.FlipY = 1
		End If
	End Sub
	Public Sub mnuLayerListBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLayerListBar.Click
		RxClientView1.set_ShowPane(RXCLIENTVIEWLib.enumPanes.rxpaneLayers, 0)
	End Sub
	Public Sub mnuLayoutListBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLayoutListBar.Click
		RxClientView1.set_ShowPane(RXCLIENTVIEWLib.enumPanes.rxpaneLayout, 0)
	End Sub
	Public Sub mnuMagnifyer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMagnifyer.Click
		If RxClientView1.MagnifierEnable = 1 Then
			RxClientView1.MagnifierEnable = 0
		ElseIf RxClientView1.MagnifierEnable = 0 Then 
			RxClientView1.MagnifierEnable = 1
		End If
	End Sub
	Public Sub mnuMarkupListBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMarkupListBar.Click
		RxClientView1.set_ShowPane(RXCLIENTVIEWLib.enumPanes.rxpaneMarkup, 0)
	End Sub
	Public Sub mnuMarkupPref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMarkupPref.Click
		RxClientView1.MarkupPreferences()
	End Sub
	Public Sub mnuMeasure_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMeasure.Click
		' Changes what the mouse does next rather than acting at once. The two trailing arguments
		' are passed as 0 here and in the pan and zoom-window handlers.
		RxClientView1.SetMouseActionType(RXCLIENTVIEWLib.enumMouseActions.rxmaMeasure, 0, 0)
	End Sub
	Public Sub mnuMeasureToolbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMeasureToolbar.Click
		If RxClientView1.get_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMeasureToolbar) = 1 Then
			RxClientView1.set_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMeasureToolbar, 0)
		ElseIf RxClientView1.get_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMeasureToolbar) = 0 Then 
			RxClientView1.set_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMeasureToolbar, 1)
		End If
	End Sub
	Public Sub mnuMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMenu.Click
		If RxClientView1.get_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMenuBar) = 1 Then
			RxClientView1.set_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMenuBar, 0)
		ElseIf RxClientView1.get_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMenuBar) = 0 Then 
			RxClientView1.set_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMenuBar, 1)
		End If
	End Sub
	Public Sub mnuMrkUpToolbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMrkUpToolbar.Click
		If RxClientView1.get_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMarkupToolbar) = 1 Then
			RxClientView1.set_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMarkupToolbar, 0)
		ElseIf RxClientView1.get_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMarkupToolbar) = 0 Then 
			RxClientView1.set_ShowCommandBar(RXCLIENTVIEWLib.enumCommandBars.rxcbMarkupToolbar, 1)
		End If
	End Sub
	Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		RxClientView1.FileOpenDialog()
	End Sub
	Public Sub mnuOverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOverlay.Click
		RxClientView1.OverlayDialog()
	End Sub
	Public Sub mnuPageDwn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPageDwn.Click
		' A layout page count of -1 skips the upper bound, so the page always advances. Otherwise
		' pages run from 0 to the count - 1, so the step is allowed while ActivePage is below the last.
		If RxClientView1.ActivePage < RxClientView1.get_LayoutPages(RxClientView1.ActiveLayout) - 1 Or RxClientView1.get_LayoutPages(RxClientView1.ActiveLayout) = -1 Then
			RxClientView1.ActivePage = RxClientView1.ActivePage + 1
		End If
	End Sub
	Public Sub mnuPagesListBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPagesListBar.Click
		RxClientView1.set_ShowPane(RXCLIENTVIEWLib.enumPanes.rxpanePages, 0)
	End Sub
	Public Sub mnuPageUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPageUp.Click
		' Page 0 is the first page, so the step back stops there; with ActivePage at 0 a click
		' does nothing.
		If RxClientView1.ActivePage > 0 Then
			RxClientView1.ActivePage = RxClientView1.ActivePage - 1
		End If
	End Sub
	Public Sub mnuPan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPan.Click
		RxClientView1.SetMouseActionType(RXCLIENTVIEWLib.enumMouseActions.rxmaPan, 0, 0)
	End Sub
	Public Sub mnuPenTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPenTable.Click
		' Button clicked, query for pens
		
		PenDialog.PenView.Clear()
		' ListView.Clear removes columns as well as items, so the columns are added again each
		' time the dialog opens. Their order fixes the sub-item indexes used below: 1 for style, 2
		' for width and 3 for colour.
		PenDialog.PenView.Columns.Add("Number", 70, Windows.Forms.HorizontalAlignment.Left)
		PenDialog.PenView.Columns.Add("Style", 50, Windows.Forms.HorizontalAlignment.Left)
		PenDialog.PenView.Columns.Add("Width", 60, Windows.Forms.HorizontalAlignment.Left)
		PenDialog.PenView.Columns.Add("Color", 200, Windows.Forms.HorizontalAlignment.Left)
		
		' These are set before the loop, so the pen values read below are the ones the control
		' reports with an unscaled table and unit 1.
		RxClientView1.PenTableScaled = False
		RxClientView1.PenTableUnit = 1
		Dim n As Short
		Dim item As Windows.Forms.ListViewItem
		
		' n is a Short counting from 0, so a table with no pens adds no rows and the dialog opens
		' empty. Each row's text comes from n.ToString(), which has no leading space, unlike Str.
		For n = 0 To RxClientView1.PenTablePens - 1
			item = PenDialog.PenView.Items.Add(n.ToString())
			' A row just added holds only its own text as sub-item 0, so Count is 1 and the Insert
			' branch runs. The same holds for indexes 2 and 3. Colour is stored as the OLE integer
			' from ToOle so that it fits in a text cell.
			If item.SubItems.Count > 1 Then
				item.SubItems.Item(1).Text = Str(RxClientView1.get_PenStyle(n))
			Else
				item.SubItems.Insert(1, New Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Str(RxClientView1.get_PenStyle(n))))
			End If
			If item.SubItems.Count > 2 Then
				item.SubItems.Item(2).Text = Str(RxClientView1.get_PenWidth(n))
			Else
				item.SubItems.Insert(2, New Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Str(RxClientView1.get_PenWidth(n))))
			End If
			If item.SubItems.Count > 3 Then
				item.SubItems.Item(3).Text = Str(System.Drawing.ColorTranslator.ToOle(RxClientView1.get_PenColor(n)))
			Else
				item.SubItems.Insert(3, New Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Str(System.Drawing.ColorTranslator.ToOle(RxClientView1.get_PenColor(n)))))
			End If
		Next n
		
		
		' The call is modal, so the code below runs only after the dialog closes. It reads the
		' outcome from the dialog's DialogResult property, which ShowDialog sets.
		PenDialog.ShowDialog()
		
		If PenDialog.DialogResult = System.Windows.Forms.DialogResult.OK Then
			For n = 0 To PenDialog.PenView.Items.Count - 1
				item = PenDialog.PenView.Items.Item(n)
				' Row n is written back to pen n, so this relies on the rows keeping the order
				' they were added in. Style goes through Int, which truncates, so " 3.7" gives 3.
				' Width goes through Val, which keeps the fraction, so " 2.5" stays 2.5.
				RxClientView1.set_PenStyle(n, Int(item.SubItems(1).Text))
				RxClientView1.set_PenWidth(n, Val(item.SubItems(2).Text))
				' Color text is the OLE integer written earlier, not a color name. Int() parses it
				' back, including the leading space that Str() adds, for example " 255", and FromOle
				' turns it into the Color that the control takes.
				RxClientView1.set_PenColor(n, System.Drawing.ColorTranslator.FromOle(Int(item.SubItems(3).Text)))
			Next n
			' Accepting turns the pen table on. Cancelling turns it off and calls PenTableRestore.
			' In both cases Redraw afterwards shows the result.
			RxClientView1.PenTableEnable = 1
		Else
			RxClientView1.PenTableEnable = 0
			RxClientView1.PenTableRestore()
		End If
		RxClientView1.Redraw()
	End Sub
	
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		' Set the printer
		RxClientView1.SelectPrinter(RxClientView1.DefaultPrinterName)
		
		' Set paper size based on image size. A4 is 210*297 mm.
		If RxClientView1.DocWidth > RxClientView1.DocHeight Then ' A4 landscape
			' Only a document that is wider than it is tall gets landscape; equal sizes fall to
			' portrait. For example, DocWidth 400 and DocHeight 300 select 297 by 210 mm.
			RxClientView1.SetPaperSizeMM(297, 210)
		Else ' A4 portrait
			RxClientView1.SetPaperSizeMM(210, 297)
		End If
		
		' Position the image in the printed page.
		RxClientView1.PrintCenter = 1
		' These settings are made before PrintDocument so that they apply to this print, together
		' with the printer and paper size chosen above.
		RxClientView1.PrintPortion = 2
		RxClientView1.PrintScaleType = 0
		
		' Print the image
		RxClientView1.PrintDocument()
		
		' Remove the printer
		RxClientView1.SelectPrinter("")
	End Sub
	''' <summary>
	''' Each rotation item sets an absolute angle rather than adding to the current one, so clicking
	''' 90 twice leaves the view at 90. No check marks are kept for these items.
	''' </summary>
	Public Sub mnuRotate0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRotate0.Click
		RxClientView1.Rotation = 0
	End Sub
	Public Sub mnuRotate180_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRotate180.Click
		RxClientView1.Rotation = 180
	End Sub
	Public Sub mnuRotate270_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRotate270.Click
		RxClientView1.Rotation = 270
	End Sub
	Public Sub mnuRotate90_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRotate90.Click
		RxClientView1.Rotation = 90
	End Sub
	Public Sub mnuRSNormal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRSNormal.Click
		' Each raster-scale handler sets the control and then checks its own item and unchecks the
		' other two, so exactly one of the three is marked after any click.
		RxClientView1.RasterScaleType = RXCLIENTVIEWLib.enumRasterScale.rxrsANDwithForeground
		mnuRSNormal.Checked = True
		mnuRSScaleToGray.Checked = False
		mnuRSPB.Checked = False
	End Sub
	Public Sub mnuRSPB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRSPB.Click
		RxClientView1.RasterScaleType = RXCLIENTVIEWLib.enumRasterScale.rxrsSetToForeground
		mnuRSNormal.Checked = False
		mnuRSScaleToGray.Checked = False
		mnuRSPB.Checked = True
	End Sub
	Public Sub mnuRSScaleToGray_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRSScaleToGray.Click
		RxClientView1.RasterScaleType = RXCLIENTVIEWLib.enumRasterScale.rxrsSetToGray
		mnuRSNormal.Checked = False
		mnuRSScaleToGray.Checked = True
		mnuRSPB.Checked = False
	End Sub
	Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
		RxClientView1.SaveAsDialog()
	End Sub
	Public Sub mnuStatusBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStatusBar.Click
		If RxClientView1.StatusBar = 1 Then
			RxClientView1.StatusBar = 0
		ElseIf RxClientView1.StatusBar = 0 Then 
			RxClientView1.StatusBar = 1
		End If
	End Sub
	Public Sub mnuVectorLayers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVectorLayers.Click
		' Button clicked, query canvas for layers
		
		LayersDialog.LayerView.Clear()
		LayersDialog.LayerView.Columns.Add("Number", 50, Windows.Forms.HorizontalAlignment.Left)
		LayersDialog.LayerView.Columns.Add("Name", 100, Windows.Forms.HorizontalAlignment.Left)
		LayersDialog.LayerView.Columns.Add("Color", 70, Windows.Forms.HorizontalAlignment.Left)
		LayersDialog.LayerView.Columns.Add("State", 60, Windows.Forms.HorizontalAlignment.Left)
		
		Dim n As Short
		Dim item As Windows.Forms.ListViewItem
		Dim state As Short
		
		' Uses the same fill pattern as the pen table, but the row text here is Str(n), so rows
		' read " 0", " 1" and so on with a leading space. Colour is shown as the OLE integer and
		' is not read back after the dialog.
		For n = 0 To RxClientView1.FileLayers - 1
			item = LayersDialog.LayerView.Items.Add(Str(n))
			If item.SubItems.Count > 1 Then
				item.SubItems.Item(1).Text = RxClientView1.get_FileLayerName(n)
			Else
				item.SubItems.Insert(1, New Windows.Forms.ListViewItem.ListViewSubItem(Nothing, RxClientView1.get_FileLayerName(n)))
			End If
			If item.SubItems.Count > 2 Then
				item.SubItems.Item(2).Text = Str(System.Drawing.ColorTranslator.ToOle(RxClientView1.get_FileLayerColor(n)))
			Else
				item.SubItems.Insert(2, New Windows.Forms.ListViewItem.ListViewSubItem(Nothing, Str(System.Drawing.ColorTranslator.ToOle(RxClientView1.get_FileLayerColor(n)))))
			End If
			' Only layer states 0 and 1 get text in the State column; any other state gets an empty
			' State cell, so every row has one for the dialog and the write-back.
			If RxClientView1.get_FileLayerState(n) = 0 Then
				If item.SubItems.Count > 3 Then
					item.SubItems.Item(3).Text = "Off"
				Else
					item.SubItems.Insert(3, New Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Off"))
				End If
			ElseIf RxClientView1.get_FileLayerState(n) = 1 Then 
				If item.SubItems.Count > 3 Then
					item.SubItems.Item(3).Text = "On"
				Else
					item.SubItems.Insert(3, New Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "On"))
				End If
			Else
				' Reached only for a fresh row, whose Count is 3 at this point after the inserts
				' at 1 and 2, so the cell is inserted without the Count test used in the other two
				' branches.
				item.SubItems.Insert(3, New Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ""))
			End If
		Next n
		
		LayersDialog.ShowDialog()
		
		If LayersDialog.DialogResult = System.Windows.Forms.DialogResult.OK Then
			For n = 0 To LayersDialog.LayerView.Items.Count - 1
				item = LayersDialog.LayerView.Items.Item(n)
				
				' Only the exact text "On" maps to 1. "Off", the blank cell of an unknown state
				' and any other text all map to 0, so on OK every layer is written as 0 or 1. Row
				' n goes to layer n.
				If item.SubItems.Item(3).Text = "On" Then
					state = 1
				Else
					state = 0
				End If
				RxClientView1.set_FileLayerState(n, state)
			Next n
		End If
		' Runs after OK and after cancel alike; after a cancel no layer state has been changed.
		RxClientView1.Redraw()
	End Sub
	Public Sub mnuZoom11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoom11.Click
		' Each zoom item passes one fixed zoom type and acts at once, while the zoom-window item
		' below only sets the mouse action.
		RxClientView1.Zoom(RXCLIENTVIEWLib.enumZoomType.rxzoom11)
	End Sub
	Public Sub mnuZoomAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoomAll.Click
		RxClientView1.Zoom(RXCLIENTVIEWLib.enumZoomType.rxzoomAll)
	End Sub
	Public Sub mnuZoomheight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoomheight.Click
		RxClientView1.Zoom(RXCLIENTVIEWLib.enumZoomType.rxzoomHeight)
	End Sub
	Public Sub mnuZoomin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoomin.Click
		RxClientView1.Zoom(RXCLIENTVIEWLib.enumZoomType.rxzoomIn)
	End Sub
	Public Sub mnuZoomout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoomout.Click
		RxClientView1.Zoom(RXCLIENTVIEWLib.enumZoomType.rxzoomOut)
	End Sub
	Public Sub mnuZoomWidth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoomWidth.Click
		RxClientView1.Zoom(RXCLIENTVIEWLib.enumZoomType.rxzoomWidth)
	End Sub
	Public Sub mnuZoomWindow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoomWindow.Click
		RxClientView1.SetMouseActionType(RXCLIENTVIEWLib.enumMouseActions.rxmaZoomWindow, 0, 0)
	End Sub
End Class
