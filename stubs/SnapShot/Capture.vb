' Stand-in for the web camera grabber SnapShot (CamList, Capture: a DirectShow frame grabber),
' which can't be had here: there is no camera. DialogBoxEmployee lists the cameras, opens one
' with a size, bit depth and preview box, and takes a photo with Click. This lists one stand-in
' camera; its frames are drawn (a grey field with the time it was taken), of the asked size, and
' Click hands one back in memory with its rows bottom-up, as a camera gives them. Mono's GDI+
' (libgdiplus) keeps a 24-bit pixel in 4 bytes and reads a Format24bppRgb buffer that way, so the
' frame comes in that layout (Stride = 4 bytes a pixel) for the caller's Bitmap to show it.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Global.SnapShot

    Public Class CamList

        ''' <summary>
        ''' Fills names with the cameras' names; False when there is none.
        ''' </summary>
        Public Shared Function DeviceList(ByRef names() As String) As Boolean
            names = New String() {"Stand-in camera"}
            Return True
        End Function

    End Class

    Public Class Capture
        Implements IDisposable

        Private ReadOnly m_Width As Integer
        Private ReadOnly m_Height As Integer
        Private ReadOnly m_Stride As Integer

        ''' <summary>
        ''' Opens the camera; the preview box shows a frame.
        ''' </summary>
        Public Sub New(ByVal camera As Integer, ByVal width As Integer, ByVal height As Integer, ByVal bits As Integer, ByVal preview As PictureBox)
            m_Width = width
            m_Height = height
            m_Stride = width * 4
            preview.Image = Frame()
        End Sub

        Public ReadOnly Property Width() As Integer
            Get
                Return m_Width
            End Get
        End Property

        Public ReadOnly Property Height() As Integer
            Get
                Return m_Height
            End Get
        End Property

        Public ReadOnly Property Stride() As Integer
            Get
                Return m_Stride
            End Get
        End Property

        ''' <summary>
        ''' Takes a photo: Stride * Height bytes from Marshal.AllocCoTaskMem, which the caller owns.
        ''' </summary>
        Public Function Click() As IntPtr
            Using photo As Bitmap = Frame()
                photo.RotateFlip(RotateFlipType.RotateNoneFlipY)
                Dim bits As BitmapData = photo.LockBits(New Rectangle(0, 0, m_Width, m_Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppRgb)
                Dim bytes(m_Stride * m_Height - 1) As Byte
                Marshal.Copy(bits.Scan0, bytes, 0, bytes.Length)
                photo.UnlockBits(bits)
                Dim p As IntPtr = Marshal.AllocCoTaskMem(bytes.Length)
                Marshal.Copy(bytes, 0, p, bytes.Length)
                Return p
            End Using
        End Function

        Private Function Frame() As Bitmap
            Dim b As New Bitmap(m_Width, m_Height, PixelFormat.Format24bppRgb)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.Gray)
                g.DrawString(Now.ToString(), SystemFonts.DefaultFont, Brushes.White, 10, 10)
            End Using
            Return b
        End Function

        ''' <summary>
        ''' Closes the camera; the stand-in holds nothing open.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
