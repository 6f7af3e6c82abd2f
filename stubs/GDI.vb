' Stand-in for the vision library's display settings and overlays, which can't be had here: plain
' properties that hold what the form's designer sets. CFviImageView draws from them.
Namespace FVIL.GDI

    Public Enum BackBufferMode
        None = 0
    End Enum
    Public Enum HatchStyle
        Horizontal = 0
    End Enum
    Public Enum BrushStyle
        Solid = 1
    End Enum
    Public Enum BkMode
        Transparent = 1
        Opaque = 2
    End Enum
    Public Enum ScalingMode
        Normal = 0
    End Enum
    Public Enum MaskCursorMode
        Normal = 0
    End Enum
    Public Enum PenStyle
        Solid = 0
    End Enum
    Public Enum FigureStyle
        Cross = 2
    End Enum

    Public MustInherit Class CFviGdiObject
        Public Property AllocateOption As Integer
        Public Property DenyDisposeBody As Boolean
        Public Property ErrorCode As Integer
    End Class

    Public Class CFviGdiBrush
        Inherits CFviGdiObject
        Public Property Color As Color
        Public Property Hatch As HatchStyle
        Public Property Style As BrushStyle
    End Class

    Public Class CFviGdiPen
        Inherits CFviGdiObject
        Public Property Color As Color
        Public Property Style As PenStyle
        Public Property Width As UInteger
    End Class

    Public MustInherit Class CFviGdiFigure
        Inherits CFviGdiObject
        Public Property BkColor As Color
        Public Property BkMode As BkMode
        Public Property Brush As CFviGdiBrush
        Public Property Enable As Boolean
        Public Property Pen As CFviGdiPen
        Public Property [Select] As Boolean
    End Class

    Public Class CFviGdiPoint
        Inherits CFviGdiFigure
        Public Property Size As Size
        Public Property Style As FigureStyle
        Public Property X As Double
        Public Property Y As Double
    End Class

    Public Class CFviGdiRectangle
        Inherits CFviGdiFigure
        Public Property Left As Double
        Public Property Top As Double
        Public Property Right As Double
        Public Property Bottom As Double
        Public Property FillAlpha As Byte
        Public Property FillColor As Color
        Public Property FillEnable As Boolean
        Public Property RoundSize As Size
    End Class

    Public MustInherit Class CFviDrawOverlay
        Inherits CFviGdiObject
        Public Property Active As Boolean
        Public Property Enable As Boolean
        Public Property Scaling As Boolean
        Public Property ScalingMode As ScalingMode
    End Class

    ' The A-scope: the grey-level profile of the image's centre row.
    Public Class CFviDrawAscope
        Inherits CFviDrawOverlay
    End Class

    Public Class CFviDrawGrid
        Inherits CFviDrawOverlay
    End Class

    Public Class CFviDrawProcarea
        Inherits CFviDrawOverlay
    End Class

    Public Class CFviDrawPatternModify
        Inherits CFviDrawOverlay
        Public Property ColorEssential As Color
        Public Property ColorMask As Color
        Public Property MaskBit As FVIL.Data.Pattern.MaskBit
        Public Property MaskCursorMode As MaskCursorMode
        Public Property MaskCursorSize As Size
    End Class

    Public Class CFviDrawPatternRegist
        Inherits CFviDrawOverlay
        Public Property CenterMark As CFviGdiPoint
        Public Property RegistRect As CFviGdiRectangle
    End Class

    Public Class CFviDisplay
        Inherits CFviGdiObject
        Public Property BackBufferMode As BackBufferMode
        Public Property BackBufferSize As Size
        Public Property Background As CFviGdiBrush
        Public Property BkColor As Color
        Public Property BkMode As BkMode
        Public Property DisplayChannel As Integer
        Public Property DisplayRect As Rectangle
        Public Property EssentialMaskColor As Color
        Public Property EssentialMaskEnable As Boolean
        Public Property HalftoneMode As Boolean
        Public Property ImageSize As Size
        Public Property Magnification As Double = 1.0
        Public Property MaskAlpha As Byte
        Public Property MaskColor As Color
        Public Property MaskEnable As Boolean
        Public Property OverlayAscope As CFviDrawAscope
        Public Property OverlayGrid As CFviDrawGrid
        Public Property OverlayPatternModify As CFviDrawPatternModify
        Public Property OverlayPatternRegist As CFviDrawPatternRegist
        Public Property OverlayProcarea As CFviDrawProcarea
        Public Property PixelMode As FVIL.PixelMode
    End Class

End Namespace
