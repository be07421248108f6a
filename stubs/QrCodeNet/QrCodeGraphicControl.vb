' Stand-in for the QR library Gma.QrCodeNet.Encoding (no registry serves it): only the members that
' ZendaBex uses. The QR encoding itself is done by the QRCoder package; this control maps the
' error-correction level and paints the modules.
Imports QRCoder

Public Enum ErrorCorrectionLevel
    L
    M
    Q
    H
End Enum

Namespace Windows.Render
    ''' <summary>Width of the white border around the code, in modules.</summary>
    Public Enum QuietZoneModules
        Zero = 0
    End Enum
End Namespace

Namespace Windows.Forms
    ''' <summary>
    ''' Paints its Text as a QR code, black on white, scaled to the control, and paints again when
    ''' Text, the level or the quiet zone changes.
    ''' </summary>
    Public Class QrCodeGraphicControl
        Inherits Control

        Private level As ErrorCorrectionLevel = ErrorCorrectionLevel.M
        Private quietZone As Render.QuietZoneModules = Render.QuietZoneModules.Zero

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property ErrorCorrectLevel As ErrorCorrectionLevel
            Get
                Return level
            End Get
            Set(value As ErrorCorrectionLevel)
                level = value
                Invalidate()
            End Set
        End Property

        Public Property QuietZoneModule As Render.QuietZoneModules
            Get
                Return quietZone
            End Get
            Set(value As Render.QuietZoneModules)
                quietZone = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.Clear(Color.White)
            Dim eccLevel As QRCodeGenerator.ECCLevel = [Enum].Parse(GetType(QRCodeGenerator.ECCLevel), level.ToString())
            Using generator As New QRCodeGenerator(), data As QRCodeData = generator.CreateQrCode(If(Text, ""), eccLevel)
                ' QRCoder's matrix carries a quiet zone of four modules on each side.
                Dim skip As Integer = 4 - quietZone
                Dim count As Integer = data.ModuleMatrix.Count - 2 * skip
                Dim size As Integer = Math.Max(1, Math.Min(Width, Height) \ count)
                Dim left As Integer = (Width - size * count) \ 2
                Dim top As Integer = (Height - size * count) \ 2
                For row As Integer = 0 To count - 1
                    For column As Integer = 0 To count - 1
                        If data.ModuleMatrix(row + skip)(column + skip) Then
                            e.Graphics.FillRectangle(Brushes.Black, left + column * size, top + row * size, size, size)
                        End If
                    Next
                Next
            End Using
        End Sub
    End Class
End Namespace
