Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DigitalPilingSystem.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property _1801() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("1801", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property _542() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("542", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ApplicationConfigure64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ApplicationConfigure64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property arrow_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property arrow_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CameraDigital128() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CameraDigital128", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CameraDigitalAdd128() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CameraDigitalAdd128", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property CameraDigitalDelete128() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CameraDigitalDelete128", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartConfigure64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartConfigure64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartGanttDownArrow64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartGanttDownArrow64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartGanttEdit64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartGanttEdit64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartGanttIn64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartGanttIn64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartGanttOut64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartGanttOut64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartGanttRefresh64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartGanttRefresh64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartPieAdd64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartPieAdd64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartPieDownArrow64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartPieDownArrow64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartPieRestricted64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartPieRestricted64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartSearch64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartSearch64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ChartStock64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ChartStock64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Connected64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Connected64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DatabaseConfigure64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DatabaseConfigure64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property DefaultButton() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DefaultButton", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property valtatia_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("valtatia logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property valtatia_logo1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("valtatia logo1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FaxMachine64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FaxMachine64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FaxMachineProgress64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FaxMachineProgress64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property FaxMachineSearch64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FaxMachineSearch64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property galnovan_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("galnovan logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property galnovan_logo_full() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("galnovan logo full", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property galnovan_logo_full1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("galnovan logo full1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property garviza_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("garviza logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PdaRefresh64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PdaRefresh64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property PinConfigure64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PinConfigure64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReportWithChart64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReportWithChart64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReportWithChartInfo64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReportWithChartInfo64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReportWithNumbers64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReportWithNumbers64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ReportWithNumbersCheck64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReportWithNumbersCheck64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SelectAdd64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectAdd64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SelectDelete64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectDelete64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SelectEdit64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectEdit64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SelectSearch64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelectSearch64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SpreadsheetEmptyLeftArrow64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpreadsheetEmptyLeftArrow64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property SpreadsheetEmptyRightArrow64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SpreadsheetEmptyRightArrow64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property StatusFlagYellowAdd64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("StatusFlagYellowAdd64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property UserConfigure64() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("UserConfigure64", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
