' Stand-in for the other Syncfusion controls the forms use: GradientPanel and IntegerTextBox are a
' plain Panel and TextBox, and PdfViewerControl (a renderer) only shows the loaded file's name and
' size. Their settings are plain properties.
Imports System.ComponentModel
Imports System.IO

Namespace Syncfusion.Windows.Forms.Tools

    Public Class GradientPanel
        Inherits Panel
        Implements ISupportInitialize

        Public Property Border3DStyle As Border3DStyle
        Public Property BorderColor As Color
        Public Property BorderSides As Border3DSide

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class IntegerTextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Property BeforeTouchSize As Size
        ''' <summary>
        ''' IntegerValue and MaxValue here are not linked to Text, so setting IntegerValue leaves
        ''' the box's text unchanged and typed text never updates it; Syncfusion's IntegerTextBox
        ''' keeps the value and the text in step and limits input to whole numbers.
        ''' </summary>
        Public Property IntegerValue As Long
        Public Property MaxValue As Long
        Public Property Metrocolor As Color
        Public Property NullString As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Syncfusion.Windows.PdfViewer

    Public Enum PdfViewerPrintOrientation
        Auto
        Portrait
        Landscape
    End Enum

    Public Enum PdfViewerPrintSize
        ActualSize
        Fit
    End Enum

    Public Class PdfViewerPrinterSettings
        Public Property Copies As Integer
        Public Property PageOrientation As PdfViewerPrintOrientation
        Public Property PageSize As PdfViewerPrintSize
        Public Property PrintLocation As PointF
        Public Property ShowPrintStatusDialog As Boolean
    End Class

End Namespace

Namespace Syncfusion.Windows.Forms.PdfViewer

    Public Enum PdfViewerCursorMode
        SelectTool
        HandTool
    End Enum

    Public Enum VisualStyle
        [Default]
    End Enum

    Public Enum ZoomMode
        [Default]
        FitPage
        FitWidth
    End Enum

    Public Class MessageBoxSettings
        Public Property EnableNotification As Boolean
    End Class

    Public Class TextSearchSettings
        Public Property CurrentInstanceColor As Color
        Public Property HighlightAllInstance As Boolean
        Public Property OtherInstanceColor As Color
    End Class

    ''' <summary>
    ''' Load shows the file's name and size instead of its pages.
    ''' </summary>
    Public Class PdfViewerControl
        Inherits Label

        Public Property CursorMode As PdfViewerCursorMode
        Public Property EnableContextMenu As Boolean
        Public Property EnableNotificationBar As Boolean
        Public Property HorizontalScrollOffset As Integer
        Public Property IsBookmarkEnabled As Boolean
        Public Property IsTextSearchEnabled As Boolean
        Public Property IsTextSelectionEnabled As Boolean
        Public Property MessageBoxSettings As MessageBoxSettings
        Public Property MinimumZoomPercentage As Integer
        Public Property PageBorderThickness As Integer
        Public Property PrinterSettings As Global.Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings
        Public Property ReferencePath As String
        Public Property ScrollDisplacementValue As Integer
        Public Property ShowHorizontalScrollBar As Boolean
        Public Property ShowToolBar As Boolean
        Public Property ShowVerticalScrollBar As Boolean
        Public Property SpaceBetweenPages As Integer
        Public Property TextSearchSettings As TextSearchSettings
        Public Property ThemeName As String
        Public Property VerticalScrollOffset As Integer
        Public Property VisualStyle As VisualStyle
        Public Property ZoomMode As ZoomMode

        Public Sub New()
            BackColor = Color.WhiteSmoke
            TextAlign = ContentAlignment.MiddleCenter
        End Sub

        Public Sub Load(ByVal sFicheiro As String)
            Text = Path.GetFileName(sFicheiro) & " (" & New FileInfo(sFicheiro).Length & " bytes)"
        End Sub
    End Class

End Namespace
