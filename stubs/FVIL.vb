' Stand-in for the vision library's core (set-up, licence check, timer, exception), which can't be
' had here. Called members only.
Namespace FVIL

    Public NotInheritable Class _SetUp
        Public Shared Sub InitVisionLibrary()
        End Sub

        ' The licence server can't be reached here, so every key is refused.
        Public Shared Function CheckLicense(ByVal key As String) As Boolean
            Return False
        End Function
    End Class

    Public Class CFviTimeCounter
        Private m_watch As New Stopwatch

        Public Sub Start()
            m_watch.Restart()
        End Sub

        ' Returns the milliseconds since Start.
        Public Function [Stop]() As Double
            m_watch.Stop()
            Return m_watch.Elapsed.TotalMilliseconds
        End Function
    End Class

    Public Class CFviException
        Inherits Exception

        Public ReadOnly Property ErrorCode As Integer
        Public ReadOnly Property [Function] As String

        Public Sub New(ByVal errorCode As Integer, ByVal functionName As String)
            MyBase.New(String.Format("FVIL error {0} in {1}", errorCode, functionName))
            Me.ErrorCode = errorCode
            Me.Function = functionName
        End Sub
    End Class

    Public Enum PixelMode
        Normal = 0
    End Enum

End Namespace

Namespace FVIL.Data

    ' An 8-bit grey image: Width x Height bytes, row by row.
    Public Class CFviImage
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property Pixels As Byte() = New Byte() {}

        Public Sub Allocate(ByVal width As Integer, ByVal height As Integer)
            Me.Width = width
            Me.Height = height
            Pixels = New Byte(width * height - 1) {}
        End Sub

        ' A 24-bit copy for drawing and for System.Drawing's file formats.
        Public Function ToBitmap() As Bitmap
            Dim bmp As New Bitmap(Width, Height, Imaging.PixelFormat.Format24bppRgb)
            Dim data = bmp.LockBits(New Rectangle(0, 0, Width, Height), Imaging.ImageLockMode.WriteOnly, bmp.PixelFormat)
            Dim row(data.Stride - 1) As Byte
            For y = 0 To Height - 1
                For x = 0 To Width - 1
                    Dim v = Pixels(y * Width + x)
                    row(3 * x) = v : row(3 * x + 1) = v : row(3 * x + 2) = v
                Next
                Runtime.InteropServices.Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, row.Length)
            Next
            bmp.UnlockBits(data)
            Return bmp
        End Function
    End Class

End Namespace

Namespace FVIL.Data.Pattern
    Public Enum MaskBit
        Bit0 = 1
    End Enum
End Namespace
