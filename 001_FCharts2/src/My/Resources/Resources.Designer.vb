Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FCharts2.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Circle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Circle", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CompanyDetails() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CompanyDetails", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CompanyDetails24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CompanyDetails24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DrawActive() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DrawActive", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Drawing24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Drawing24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ellipse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ellipse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FanWhite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FanWhite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FCharts() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("FCharts", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property FCharts2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("FCharts2", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property FibH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FibH", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FibWhite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FibWhite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Help24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Help24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Holding() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Holding", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Holding24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Holding24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Import() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Import", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Import24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Import24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Intraday24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Intraday24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineAPF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineAPF", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineArc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineArc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineArrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineArrow", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineCircle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineCircle", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineDelete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineDelete", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineEllipse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineEllipse", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineFan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineFan", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineHFib() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineHFib", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineInf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineInf", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineLSQR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineLSQR", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineParallel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineParallel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineParallelF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineParallelF", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LinePeak() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LinePeak", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineSquare() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineSquare", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineStandard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineStandard", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineTargets() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineTargets", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineText() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineText", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineTrough() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineTrough", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineVFib() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineVFib", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LineWhite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LineWhite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ListView24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ListView24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LSQWhite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LSQWhite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Parabola() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Parabola", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Parallel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Parallel", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pitchfork() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pitchfork", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PointerIcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PointerIcon", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pro", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Scanner24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Scanner24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Settings() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Settings", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property Settings24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Settings24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SQRWhite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SQRWhite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TextWhite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TextWhite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TradeTester24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TradeTester24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property XRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("XRed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property yw_Scene_Unused_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("yw_Scene_Unused_16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
