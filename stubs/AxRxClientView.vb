' Stand-in for the ActiveX document viewer that the main window embeds, which this machine cannot have
' (there is no COM). It renders no drawing: it keeps the settings the window gives it, reads the size,
' pages and layers of the document it opens, and paints its state as one line of text, which its Text
' property holds as well.
Namespace AxRXCLIENTVIEWLib
	Public Class AxRxClientView
		Inherits Control
		Implements System.ComponentModel.ISupportInitialize

		Private Class Layer
			Public Name As String
			Public Color As Color
			Public State As Integer = 1
		End Class

		' Entries 1 to 7 are the colours of the DXF colour numbers; all eight are the viewer's own pens.
		Private Shared ReadOnly Palette() As Color = {Color.Black, Color.Red, Color.Yellow, Color.Lime, Color.Cyan, Color.Blue, Color.Magenta, Color.White}

		Private mFile As String = ""
		Private mPages As Integer
		Private mLayers As New List(Of Layer)
		Private mOverlays As New List(Of String)
		Private mZoom As Double = 1
		Private mMouseAction As String = "none"
		Private mBars As New Dictionary(Of enumCommandBars, Integer)
		Private mPanes As New Dictionary(Of enumPanes, Integer)
		Private mPenStyle(7) As Integer
		Private mPenWidth(7) As Double
		Private mPenColor(7) As Color
		Private mPrinter As String = ""
		Private mPaper As String = ""
		Private mLastPrint As String = "none"
		Private mPainted As String

		''' <summary>
		''' Here OcxState is only stored and nothing reads it back. In an AxHost wrapper, setting
		''' OcxState loads the designer's saved property values into the ActiveX control, so this
		''' stub starts from its own initial values whatever state the form's designer code passes
		''' in.
		''' </summary>
		Public Property OcxState As AxHost.State
		Public Property ISAPIURL As String = ""
		Public Property TextFileUrl As String = ""
		Public Property InstalledVersion As String = ""
		Public Property RasterScaleType As enumRasterScale = enumRasterScale.rxrsANDwithForeground
		Public Property BirdseyeEnable As Integer
		Public Property MagnifierEnable As Integer
		Public Property FlipX As Integer
		Public Property FlipY As Integer
		Public Property StatusBar As Integer = 1
		Public Property Rotation As Integer
		Public Property PenTableScaled As Boolean
		Public Property PenTableUnit As Integer
		Public Property PenTableEnable As Integer
		Public Property PrintCenter As Integer
		Public Property PrintPortion As Integer
		Public Property PrintScaleType As Integer
		Public Property ActiveLayout As Integer
		Public Property ActivePage As Integer
		Public ReadOnly Property DocWidth As Double
		Public ReadOnly Property DocHeight As Double

		Public Sub New()
			For Each bar As enumCommandBars In [Enum].GetValues(GetType(enumCommandBars))
				mBars(bar) = 1
			Next
			For Each pane As enumPanes In [Enum].GetValues(GetType(enumPanes))
				mPanes(pane) = 1
			Next
			PenTableRestore()
			SetStyle(ControlStyles.ResizeRedraw, True)
			AddHandler Application.Idle, AddressOf RedrawIfChanged
		End Sub

		Protected Overrides Sub Dispose(disposing As Boolean)
			RemoveHandler Application.Idle, AddressOf RedrawIfChanged
			MyBase.Dispose(disposing)
		End Sub

		Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
		End Sub

		' The state line. It is derived from the settings, so a Text set from outside is ignored.
		Public Overrides Property Text As String
			Get
				Dim layersOn = From layer In mLayers Where layer.State = 1 Select layer.Name
				Dim bars = From bar In mBars Where bar.Value = 1 Select name = bar.Key.ToString()
				Dim panes = From pane In mPanes Where pane.Value = 1 Select name = pane.Key.ToString()
				Return String.Join(" | ", {
					If(mFile = "", "no document", String.Join(" + ", {IO.Path.GetFileName(mFile)}.Concat(mOverlays))),
					"page " & (ActivePage + 1) & " of " & mPages,
					"zoom " & Math.Round(mZoom, 3),
					"rotation " & Rotation,
					"flip X " & FlipX & " Y " & FlipY,
					"raster " & RasterScaleType.ToString(),
					"mouse " & mMouseAction,
					"pen table " & If(PenTableEnable = 1, "on", "off"),
					"layers on: " & String.Join(", ", layersOn),
					"bars: " & String.Join(", ", bars) & If(StatusBar = 1, ", status bar", ""),
					"panes: " & String.Join(", ", panes),
					"birdseye " & BirdseyeEnable & ", magnifier " & MagnifierEnable,
					"last print: " & mLastPrint})
			End Get
			Set(value As String)
			End Set
		End Property

		Private Sub RedrawIfChanged(sender As Object, e As EventArgs)
			If Text <> mPainted Then Redraw()
		End Sub

		Public Sub Redraw()
			Invalidate()
		End Sub

		Protected Overrides Sub OnPaint(e As PaintEventArgs)
			mPainted = Text
			e.Graphics.DrawString(mPainted, Font, Brushes.Black, ClientRectangle)
		End Sub

		Public Function get_ShowCommandBar(bar As enumCommandBars) As Integer
			Return mBars(bar)
		End Function

		Public Sub set_ShowCommandBar(bar As enumCommandBars, value As Integer)
			mBars(bar) = value
		End Sub

		Public Sub set_ShowPane(pane As enumPanes, value As Integer)
			mPanes(pane) = value
		End Sub

		Public Sub SetMouseActionType(action As enumMouseActions, argument1 As Integer, argument2 As Integer)
			mMouseAction = action.ToString()
		End Sub

		Public Sub Zoom(type As enumZoomType)
			Select Case type
				Case enumZoomType.rxzoom11
					mZoom = 1
				Case enumZoomType.rxzoomIn
					mZoom *= 2
				Case enumZoomType.rxzoomOut
					mZoom /= 2
				Case Else
					If DocWidth = 0 Or DocHeight = 0 Then Return
					Dim byWidth As Double = ClientSize.Width / DocWidth, byHeight As Double = ClientSize.Height / DocHeight
					mZoom = If(type = enumZoomType.rxzoomWidth, byWidth, If(type = enumZoomType.rxzoomHeight, byHeight, Math.Min(byWidth, byHeight)))
			End Select
		End Sub

		Public Sub FileOpenDialog()
			Using dialog As New OpenFileDialog()
				If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
				Dim layers As New List(Of Layer), width, height As Double, pages As Integer = 1
				Try
					If IO.Path.GetExtension(dialog.FileName).ToLowerInvariant() = ".dxf" Then
						ReadDxf(dialog.FileName, layers, width, height)
					Else
						Using picture As Image = Image.FromFile(dialog.FileName)
							width = picture.Width
							height = picture.Height
							If picture.FrameDimensionsList.Contains(Imaging.FrameDimension.Page.Guid) Then pages = picture.GetFrameCount(Imaging.FrameDimension.Page)
						End Using
					End If
				Catch ex As Exception
					MessageBox.Show(Me, "Cannot read " & dialog.FileName & ": " & ex.Message, "Open")
					Return
				End Try
				SetDocument(dialog.FileName, pages, layers, width, height)
			End Using
		End Sub

		' Reads the layers from the LAYER table and the size from the header's $EXTMIN and $EXTMAX.
		Private Shared Sub ReadDxf(path As String, layers As List(Of Layer), ByRef width As Double, ByRef height As Double)
			Dim lines() As String = IO.File.ReadAllLines(path)
			Dim extents As New Dictionary(Of String, Double), variable As String = "", layer As Layer = Nothing
			For i As Integer = 0 To lines.Length - 2 Step 2
				Dim code As Integer = CInt(lines(i).Trim()), value As String = lines(i + 1).Trim()
				Select Case code
					Case 0
						variable = ""
						layer = If(value = "LAYER", New Layer, Nothing)
						If layer IsNot Nothing Then layers.Add(layer)
					Case 9
						variable = value
					Case 2
						If layer IsNot Nothing Then layer.Name = value
					Case 62
						If layer IsNot Nothing Then
							Dim number As Integer = CInt(value)
							' Only DXF colour numbers 1 to 7 get their own colour here. Numbers 8
							' to 255, which the DXF colour index also defines, come out black, and
							' so do 0 (ByBlock) and 256 (ByLayer). The sign still follows the
							' format: −1 gives red and switches the layer off.
							layer.Color = If(Math.Abs(number) >= 1 And Math.Abs(number) <= 7, Palette(Math.Abs(number)), Color.Black)
							layer.State = If(number < 0, 0, 1)
						End If
					Case 10, 20
						extents(variable & code) = Val(value)
				End Select
			Next
			width = extents("$EXTMAX10") - extents("$EXTMIN10")
			height = extents("$EXTMAX20") - extents("$EXTMIN20")
		End Sub

		Private Sub SetDocument(file As String, pages As Integer, layers As List(Of Layer), width As Double, height As Double)
			mFile = file
			mPages = pages
			mLayers = layers
			mOverlays.Clear()
			_DocWidth = width
			_DocHeight = height
			ActivePage = 0
		End Sub

		Public Sub FileCloseActive()
			SetDocument("", 0, New List(Of Layer), 0, 0)
		End Sub

		Public Sub SaveAsDialog()
			If mFile = "" Then Return
			Using dialog As New SaveFileDialog()
				If dialog.ShowDialog(Me) = DialogResult.OK Then IO.File.Copy(mFile, dialog.FileName, True)
			End Using
		End Sub

		Public Sub OverlayDialog()
			Using dialog As New OpenFileDialog()
				If dialog.ShowDialog(Me) = DialogResult.OK Then mOverlays.Add(IO.Path.GetFileName(dialog.FileName))
			End Using
		End Sub

		Public Function get_LayoutPages(layout As Integer) As Integer
			Return If(layout = 0, mPages, 0)
		End Function

		Public ReadOnly Property FileLayers As Integer
			Get
				Return mLayers.Count
			End Get
		End Property

		Public Function get_FileLayerName(index As Integer) As String
			Return mLayers(index).Name
		End Function

		Public Function get_FileLayerColor(index As Integer) As Color
			Return mLayers(index).Color
		End Function

		Public Function get_FileLayerState(index As Integer) As Integer
			Return mLayers(index).State
		End Function

		Public Sub set_FileLayerState(index As Integer, state As Integer)
			mLayers(index).State = state
		End Sub

		Public ReadOnly Property PenTablePens As Integer
			Get
				Return mPenColor.Length
			End Get
		End Property

		Public Function get_PenStyle(pen As Integer) As Integer
			Return mPenStyle(pen)
		End Function

		Public Sub set_PenStyle(pen As Integer, style As Integer)
			mPenStyle(pen) = style
		End Sub

		Public Function get_PenWidth(pen As Integer) As Double
			Return mPenWidth(pen)
		End Function

		Public Sub set_PenWidth(pen As Integer, width As Double)
			mPenWidth(pen) = width
		End Sub

		Public Function get_PenColor(pen As Integer) As Color
			Return mPenColor(pen)
		End Function

		Public Sub set_PenColor(pen As Integer, color As Color)
			mPenColor(pen) = color
		End Sub

		Public Sub PenTableRestore()
			For pen As Integer = 0 To mPenColor.Length - 1
				mPenStyle(pen) = 0
				mPenWidth(pen) = 0
				mPenColor(pen) = Palette(pen)
			Next
		End Sub

		Public ReadOnly Property DefaultPrinterName As String
			Get
				Return New Printing.PrinterSettings().PrinterName
			End Get
		End Property

		Public Sub SelectPrinter(name As String)
			mPrinter = name
		End Sub

		Public Sub SetPaperSizeMM(width As Double, height As Double)
			mPaper = width & " x " & height & " mm"
		End Sub

		' Drives no printer: the job is recorded and shown in the state line.
		Public Sub PrintDocument()
			mLastPrint = String.Format("{0} on '{1}', centre {2}, portion {3}, scale type {4}", mPaper, mPrinter, PrintCenter, PrintPortion, PrintScaleType)
		End Sub

		Public Sub AboutBox()
			MessageBox.Show(Me, "Stand-in for the document viewer control: it keeps its settings and shows them as text, and draws no document.", "About")
		End Sub

		Public Sub FileInfoDialog()
			If mFile = "" Then
				MessageBox.Show(Me, "No document is open.", "File Information")
			Else
				MessageBox.Show(Me, String.Format("{0}{5}{1} bytes, {2} pages, {3} layers, overlays: {4}", mFile, New IO.FileInfo(mFile).Length, mPages, mLayers.Count, String.Join(", ", mOverlays), vbCrLf), "File Information")
			End If
		End Sub

		Public Sub FilterInfoDialog()
			MessageBox.Show(Me, "Opens raster images (PNG, BMP, GIF, JPEG, TIFF) and DXF drawings." & vbCrLf & "Installed version: " & InstalledVersion, "Filter Settings")
		End Sub

		Public Sub MarkupPreferences()
			MessageBox.Show(Me, "This stand-in keeps no markup preferences.", "Markup Preferences")
		End Sub
	End Class
End Namespace
