' Stand-in for the vbAccelerator icon components: reads and writes multi-image .ico files (BMP-encoded entries).
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Forms

Namespace vbAccelerator.Components.Win32

    ''' <summary>One image of an icon file, at one size and colour depth.</summary>
    Public Class IconDeviceImage

        Private _image As Bitmap
        Friend Data As Byte()

        Public Sub New(ByVal size As Size, ByVal colorDepth As ColorDepth)
            Me.Size = size
            Me.ColorDepth = colorDepth
        End Sub

        Public ReadOnly Property Size As Size
        Public ReadOnly Property ColorDepth As ColorDepth

        ''' <summary>The picture; an entry read from a file is decoded on first use.</summary>
        Public Property IconImage As Bitmap
            Get
                If _image Is Nothing AndAlso Data IsNot Nothing Then
                    Using ms As New MemoryStream
                        Dim w As New BinaryWriter(ms)
                        WriteDirectory(w, New IconDeviceImage() {Me}, New Byte()() {Data})
                        ms.Position = 0
                        Using ic As New Icon(ms)
                            _image = ic.ToBitmap
                        End Using
                    End Using
                End If
                Return _image
            End Get
            Set(ByVal value As Bitmap)
                _image = value
                Data = Nothing
            End Set
        End Property

        ''' <summary>Header, entry list and images of an .ico file.</summary>
        Friend Shared Sub WriteDirectory(ByVal w As BinaryWriter, ByVal items As IList(Of IconDeviceImage), ByVal data As Byte()())
            w.Write(0US)
            w.Write(1US)
            w.Write(CUShort(items.Count))
            Dim offset As Integer = 6 + 16 * items.Count
            For i As Integer = 0 To items.Count - 1
                Dim bits As Integer = If(BitConverter.ToInt32(data(i), 0) = 40, BitConverter.ToUInt16(data(i), 14), CInt(items(i).ColorDepth))
                w.Write(CByte(items(i).Size.Width And 255))
                w.Write(CByte(items(i).Size.Height And 255))
                w.Write(CByte(If(bits <= 8, (1 << bits) And 255, 0)))
                w.Write(CByte(0))
                w.Write(1US)
                w.Write(CUShort(bits))
                w.Write(data(i).Length)
                w.Write(offset)
                offset += data(i).Length
            Next
            For Each d As Byte() In data
                w.Write(d)
            Next
        End Sub

        ''' <summary>The DIB of this entry: header, palette (8-bit), colour bits and transparency mask.</summary>
        Friend Function Encode() As Byte()
            If Data IsNot Nothing Then Return Data
            Dim wd As Integer = Size.Width, ht As Integer = Size.Height
            Dim px(wd * ht - 1) As Integer
            Using bm As New Bitmap(wd, ht, PixelFormat.Format32bppArgb)
                Using g As Graphics = Graphics.FromImage(bm)
                    If _image IsNot Nothing Then g.DrawImage(_image, 0, 0, wd, ht)
                End Using
                Dim bd As BitmapData = bm.LockBits(New Rectangle(0, 0, wd, ht), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
                For y As Integer = 0 To ht - 1
                    Runtime.InteropServices.Marshal.Copy(bd.Scan0 + y * bd.Stride, px, y * wd, wd)
                Next
                bm.UnlockBits(bd)
            End Using

            ' Any depth of 8 bits or fewer is written as an 8-bit palette image, and any higher
            ' depth as a 32-bit image. So a 1-bit, 4-bit or 24-bit entry is not stored at its own
            ' depth in this stub, unlike the vbAccelerator component, which keeps the depth it is
            ' given.
            Dim paletted As Boolean = ColorDepth <= ColorDepth.Depth8Bit
            Dim pal As New List(Of Integer)
            Dim index As New Dictionary(Of Integer, Integer)
            Dim cube As Boolean
            If paletted Then
                ' The image's own opaque colours when there are at most 256, otherwise a 6x6x6 colour cube.
                For Each p As Integer In px
                    Dim c As Integer = p And &HFFFFFF
                    If p < 0 AndAlso Not index.ContainsKey(c) Then
                        cube = pal.Count = 256
                        If cube Then Exit For
                        index(c) = pal.Count
                        pal.Add(c)
                    End If
                Next
                If cube Then
                    pal.Clear()
                    For i As Integer = 0 To 215
                        pal.Add(((i \ 36) * 51 << 16) Or ((i \ 6 Mod 6) * 51 << 8) Or (i Mod 6) * 51)
                    Next
                End If
                Do While pal.Count < 256
                    pal.Add(0)
                Loop
            End If

            Dim rowBytes As Integer = If(paletted, ((wd + 3) \ 4) * 4, wd * 4)
            Dim maskBytes As Integer = ((wd + 31) \ 32) * 4
            Using ms As New MemoryStream
                Dim w As New BinaryWriter(ms)
                w.Write(40)
                w.Write(wd)
                w.Write(ht * 2)
                w.Write(1US)
                w.Write(CUShort(If(paletted, 8, 32)))
                w.Write(0)
                w.Write((rowBytes + maskBytes) * ht)
                w.Write(0L)
                w.Write(0L)
                For Each c As Integer In pal
                    w.Write(c)
                Next
                For y As Integer = ht - 1 To 0 Step -1
                    For x As Integer = 0 To wd - 1
                        Dim p As Integer = px(y * wd + x)
                        If Not paletted Then
                            w.Write(p)
                        ElseIf cube Then
                            w.Write(CByte((((p >> 16 And 255) + 25) \ 51) * 36 + (((p >> 8 And 255) + 25) \ 51) * 6 + ((p And 255) + 25) \ 51))
                        Else
                            Dim i As Integer
                            w.Write(CByte(If(index.TryGetValue(p And &HFFFFFF, i), i, 0)))
                        End If
                    Next
                    If paletted Then w.Write(New Byte(rowBytes - wd - 1) {})
                Next
                For y As Integer = ht - 1 To 0 Step -1
                    Dim m(maskBytes - 1) As Byte
                    For x As Integer = 0 To wd - 1
                        ' Set bits are transparent: clear alpha for 32-bit, below half for 8-bit.
                        Dim a As Integer = px(y * wd + x) >> 24 And 255
                        If a = 0 OrElse (paletted AndAlso a < 128) Then m(x \ 8) = m(x \ 8) Or CByte(128 >> (x Mod 8))
                    Next
                    w.Write(m)
                Next
                Return ms.ToArray
            End Using
        End Function

    End Class

    ''' <summary>An icon file: its images in Items, written back with Save.</summary>
    Public Class IconEx

        Public ReadOnly Property Items As New List(Of IconDeviceImage)

        ''' <summary>Reads every image of an existing .ico file.</summary>
        Public Sub New(ByVal fileName As String)
            Dim b As Byte() = File.ReadAllBytes(fileName)
            Dim n As Integer = BitConverter.ToUInt16(b, 4)
            For i As Integer = 0 To n - 1
                Dim e As Integer = 6 + 16 * i
                Dim bits As Integer = BitConverter.ToUInt16(b, e + 6)
                Dim len As Integer = BitConverter.ToInt32(b, e + 8)
                Dim d(len - 1) As Byte
                Array.Copy(b, BitConverter.ToInt32(b, e + 12), d, 0, len)
                If bits = 0 AndAlso BitConverter.ToInt32(d, 0) = 40 Then bits = BitConverter.ToUInt16(d, 14)
                Dim img As New IconDeviceImage(New Size(If(b(e) = 0, 256, b(e)), If(b(e + 1) = 0, 256, b(e + 1))), CType(If(bits = 0, 32, bits), ColorDepth))
                img.Data = d
                Items.Add(img)
            Next
        End Sub

        Public Sub Save(ByVal fileName As String)
            Dim data As New List(Of Byte())
            For Each i As IconDeviceImage In Items
                data.Add(i.Encode)
            Next
            Using fs As New FileStream(fileName, FileMode.Create)
                IconDeviceImage.WriteDirectory(New BinaryWriter(fs), Items, data.ToArray)
            End Using
        End Sub

    End Class

End Namespace
