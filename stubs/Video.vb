' Stand-in for the RICE001 frame-grabber board, which can't be had here. It keeps the settings that
' the program writes and reads, loads them from a plain ini file, and grabs synthetic frames:
'   [RICE001]
'   Width=640
'   Height=480
'   InputChannel=0
'   VideoOffset=0
' A failing call sets ErrorCode and throws FVIL.CFviException with the same code.
Namespace FVIL.Video

    Public Class CFviVideoRICE001
        Public Const ErrNotOpen As Integer = 1
        Public Const ErrFileNotFound As Integer = 2
        Public Const ErrBadValue As Integer = 3
        Public Const ErrOutOfRange As Integer = 4
        Public Const ErrImageSize As Integer = 5

        Public ReadOnly Property IsOpen As Boolean
        Public ReadOnly Property ErrorCode As Integer

        Private m_width As Integer = 640
        Private m_height As Integer = 480
        Private m_channel As UInteger
        Private m_offset As Integer
        Private m_frame As Integer

        Private Sub Check(ByVal ok As Boolean, ByVal code As Integer, ByVal func As String)
            If Not ok Then
                _ErrorCode = code
                Throw New CFviException(code, func)
            End If
        End Sub

        Public Sub Open(ByVal board As Integer, ByVal channel As Integer)
            _IsOpen = True
        End Sub

        Public Sub Close()
            _IsOpen = False
        End Sub

        Public Sub LoadIniFile(ByVal path As String)
            Check(IsOpen, ErrNotOpen, "LoadIniFile")
            Check(System.IO.File.Exists(path), ErrFileNotFound, "LoadIniFile")
            Dim values As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            For Each line In System.IO.File.ReadAllLines(path)
                Dim pair = line.Split("="c)
                Dim value As Integer
                If pair.Length = 2 AndAlso Integer.TryParse(pair(1).Trim(), value) Then values(pair(0).Trim()) = value
            Next
            For Each key In {"Width", "Height", "InputChannel", "VideoOffset"}
                Check(values.ContainsKey(key), ErrBadValue, "LoadIniFile")
            Next
            Check(values("Width") >= 1 AndAlso values("Width") <= 4096 AndAlso values("Height") >= 1 AndAlso values("Height") <= 4096, ErrOutOfRange, "LoadIniFile")
            Check(values("InputChannel") >= 0 AndAlso values("InputChannel") <= 3, ErrOutOfRange, "LoadIniFile")
            Check(values("VideoOffset") >= -128 AndAlso values("VideoOffset") <= 127, ErrOutOfRange, "LoadIniFile")
            m_width = values("Width")
            m_height = values("Height")
            m_channel = CUInt(values("InputChannel"))
            m_offset = values("VideoOffset")
        End Sub

        ' Makes the image an 8-bit grey image of the size that the settings give.
        Public Sub ChangeImageSize(ByVal image As FVIL.Data.CFviImage)
            Check(IsOpen, ErrNotOpen, "ChangeImageSize")
            image.Allocate(m_width, m_height)
        End Sub

        Public Property InputChannel As UInteger
            Get
                Return m_channel
            End Get
            Set(ByVal value As UInteger)
                Check(IsOpen, ErrNotOpen, "InputChannel")
                Check(value <= 3UI, ErrOutOfRange, "InputChannel")
                m_channel = value
            End Set
        End Property

        Public Property VideoOffset As Integer
            Get
                Return m_offset
            End Get
            Set(ByVal value As Integer)
                Check(IsOpen, ErrNotOpen, "VideoOffset")
                Check(value >= -128 AndAlso value <= 127, ErrOutOfRange, "VideoOffset")
                m_offset = value
            End Set
        End Property

        ' A synthetic frame: diagonal stripes whose slope follows the input channel, brightened by
        ' the video offset, moving by 8 pixels a frame.
        Public Sub GrabImageSync(ByVal image As FVIL.Data.CFviImage)
            Check(IsOpen, ErrNotOpen, "GrabImageSync")
            Check(image.Width = m_width AndAlso image.Height = m_height, ErrImageSize, "GrabImageSync")
            m_frame += 1
            For y = 0 To m_height - 1
                For x = 0 To m_width - 1
                    Dim v = ((x * CInt(m_channel + 1UI) + y + m_frame * 8) And 255) + m_offset
                    image.Pixels(y * m_width + x) = CByte(Math.Max(0, Math.Min(255, v)))
                Next
            Next
        End Sub
    End Class

End Namespace
