' Stand-in for the viewer control's type library: only the enumeration members that the main window names.
Namespace RXCLIENTVIEWLib
	Public Enum enumRasterScale
		rxrsANDwithForeground
		rxrsSetToForeground
		rxrsSetToGray
	End Enum
	Public Enum enumPanes
		rxpanePages
		rxpaneBlocks
		rxpaneLayers
		rxpaneLayout
		rxpaneMarkup
	End Enum
	Public Enum enumCommandBars
		rxcbMenuBar
		rxcbControlToolbar
		rxcbMarkupToolbar
		rxcbMeasureToolbar
	End Enum
	Public Enum enumMouseActions
		rxmaZoomWindow
		rxmaPan
		rxmaMeasure
	End Enum
	Public Enum enumZoomType
		rxzoomAll
		rxzoom11
		rxzoomIn
		rxzoomOut
		rxzoomWidth
		rxzoomHeight
	End Enum
End Namespace
