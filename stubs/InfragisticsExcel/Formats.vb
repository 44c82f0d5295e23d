' Stands in for Infragistics.Documents.Excel: the cell format types and enums the reports set.
Imports System.Drawing

Namespace Infragistics.Documents.Excel
    Public Enum WorkbookFormat
        Excel97To2003
        Excel2007
    End Enum

    Public Enum CellReferenceMode
        A1
        R1C1
    End Enum

    Public Enum ExcelDefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum HorizontalCellAlignment
        [Default]
        Left
        Center
        Right
    End Enum

    Public Enum VerticalCellAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    ''' <summary>
    ''' Only these four line styles exist here, while the Infragistics enum also has further styles
    ''' such as Medium, Thick, Dashed and Double.
    ''' </summary>
    Public Enum CellBorderLineStyle
        [Default]
        None
        Thin
        Dotted
    End Enum

    Public Class WorkbookColorInfo
        Friend ReadOnly Color As Color
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
        Public Overrides Function ToString() As String
            Return Color.ToArgb().ToString()
        End Function
    End Class

    Public Class CellFill
        Friend ReadOnly Color As Color
        Private Sub New(color As Color)
            Me.Color = color
        End Sub
        Public Shared Function CreateSolidFill(color As Color) As CellFill
            Return New CellFill(color)
        End Function
        Public Overrides Function ToString() As String
            Return Color.ToArgb().ToString()
        End Function
    End Class

    Public Interface IWorkbookFont
        Property Name As String
        ''' <summary>In twips (twentieths of a point); 0 leaves the font's own height.</summary>
        Property Height As Integer
        Property Bold As ExcelDefaultableBoolean
        Property ColorInfo As WorkbookColorInfo
    End Interface

    Public Interface IWorksheetCellFormat
        ReadOnly Property Font As IWorkbookFont
        Property Alignment As HorizontalCellAlignment
        Property VerticalAlignment As VerticalCellAlignment
        Property TopBorderStyle As CellBorderLineStyle
        Property BottomBorderStyle As CellBorderLineStyle
        Property LeftBorderStyle As CellBorderLineStyle
        Property RightBorderStyle As CellBorderLineStyle
        Property TopBorderColorInfo As WorkbookColorInfo
        Property BottomBorderColorInfo As WorkbookColorInfo
        Property LeftBorderColorInfo As WorkbookColorInfo
        Property RightBorderColorInfo As WorkbookColorInfo
        Property Fill As CellFill
        Property ShrinkToFit As ExcelDefaultableBoolean
        Property WrapText As ExcelDefaultableBoolean
        Property FormatString As String
    End Interface

    ' Unset members (Nothing, 0, Default) leave what the cell's style already has.
    Friend Class WorkbookFont
        Implements IWorkbookFont
        Public Property Name As String Implements IWorkbookFont.Name
        Public Property Height As Integer Implements IWorkbookFont.Height
        Public Property Bold As ExcelDefaultableBoolean Implements IWorkbookFont.Bold
        Public Property ColorInfo As WorkbookColorInfo Implements IWorkbookFont.ColorInfo
        ' The settings as one text, so equal fonts share one font in the written file.
        Public Overrides Function ToString() As String
            Return String.Join(",", Name, Height, Bold, ColorInfo)
        End Function
    End Class

    Friend Class WorksheetCellFormat
        Implements IWorksheetCellFormat
        Public ReadOnly Property Font As IWorkbookFont = New WorkbookFont Implements IWorksheetCellFormat.Font
        Public Property Alignment As HorizontalCellAlignment Implements IWorksheetCellFormat.Alignment
        Public Property VerticalAlignment As VerticalCellAlignment Implements IWorksheetCellFormat.VerticalAlignment
        Public Property TopBorderStyle As CellBorderLineStyle Implements IWorksheetCellFormat.TopBorderStyle
        Public Property BottomBorderStyle As CellBorderLineStyle Implements IWorksheetCellFormat.BottomBorderStyle
        Public Property LeftBorderStyle As CellBorderLineStyle Implements IWorksheetCellFormat.LeftBorderStyle
        Public Property RightBorderStyle As CellBorderLineStyle Implements IWorksheetCellFormat.RightBorderStyle
        Public Property TopBorderColorInfo As WorkbookColorInfo Implements IWorksheetCellFormat.TopBorderColorInfo
        Public Property BottomBorderColorInfo As WorkbookColorInfo Implements IWorksheetCellFormat.BottomBorderColorInfo
        Public Property LeftBorderColorInfo As WorkbookColorInfo Implements IWorksheetCellFormat.LeftBorderColorInfo
        Public Property RightBorderColorInfo As WorkbookColorInfo Implements IWorksheetCellFormat.RightBorderColorInfo
        Public Property Fill As CellFill Implements IWorksheetCellFormat.Fill
        Public Property ShrinkToFit As ExcelDefaultableBoolean Implements IWorksheetCellFormat.ShrinkToFit
        Public Property WrapText As ExcelDefaultableBoolean Implements IWorksheetCellFormat.WrapText
        Public Property FormatString As String Implements IWorksheetCellFormat.FormatString
        Public Overrides Function ToString() As String
            Return String.Join(";", Font, Alignment, VerticalAlignment, TopBorderStyle, BottomBorderStyle, LeftBorderStyle, RightBorderStyle,
                               TopBorderColorInfo, BottomBorderColorInfo, LeftBorderColorInfo, RightBorderColorInfo, Fill, ShrinkToFit, WrapText, FormatString)
        End Function
    End Class

    Public Class WorkbookStyle
        Public ReadOnly Property StyleFormat As IWorksheetCellFormat = New WorksheetCellFormat
    End Class

    Public Class WorkbookStyleCollection
        ''' <summary>Its font is the workbook's default font when saved.</summary>
        Public ReadOnly Property NormalStyle As New WorkbookStyle
    End Class
End Namespace
