Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Docnet.Core
Imports Docnet.Core.Models

''' <summary>
''' Shows a PDF page after page: the file SetPathName names or, when that is a folder, the first PDF
''' in it whose name holds SetNameHint.
''' </summary>
Public Class frmPDFReader

    Private NameHint As String = ""
    Private PathName As String = ""

    Public WriteOnly Property SetNameHint() As String
        Set(ByVal value As String)
            NameHint = value
        End Set
    End Property

    Public WriteOnly Property SetPathName() As String
        Set(ByVal value As String)
            PathName = value
        End Set
    End Property

    ''' <summary>The document to show, or Nothing when the folder holds none.</summary>
    Private Function FindDocument() As String
        Dim name = PathName.Replace("\"c, Path.DirectorySeparatorChar).TrimEnd(Path.DirectorySeparatorChar)
        If File.Exists(name) Then Return name
        If Not Directory.Exists(name) Then Return Nothing
        Return Directory.GetFiles(name, "*.pdf").OrderBy(Function(f) f).FirstOrDefault(
            Function(f) Path.GetFileName(f).IndexOf(NameHint, StringComparison.OrdinalIgnoreCase) >= 0)
    End Function

    Private Sub frmPDFReader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim document = FindDocument()
        If document Is Nothing Then
            MessageBox.Show("No document found in " & PathName, "Instructions", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Close()
            Return
        End If
        Text = Path.GetFileName(document)
        Dim top = 0
        Using reader = DocLib.Instance.GetDocReader(document, New PageDimensions(1.5))
            For i = 0 To reader.GetPageCount() - 1
                Using page = reader.GetPageReader(i)
                    Dim box As New PictureBox With {.Image = PageImage(page), .SizeMode = PictureBoxSizeMode.AutoSize, .Location = New Point(0, top)}
                    pnlPages.Controls.Add(box)
                    top += box.Height + 8
                End Using
            Next
        End Using
    End Sub

    ''' <summary>The page drawn on white (pdfium gives BGRA with a transparent background).</summary>
    Private Shared Function PageImage(ByVal page As Readers.IPageReader) As Bitmap
        Dim width = page.GetPageWidth(), height = page.GetPageHeight()
        Dim raw = page.GetImage()
        Dim image As New Bitmap(width, height, PixelFormat.Format32bppArgb)
        Dim bits = image.LockBits(New Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
        Marshal.Copy(raw, 0, bits.Scan0, raw.Length)
        image.UnlockBits(bits)
        Dim onWhite As New Bitmap(width, height)
        Using g = Graphics.FromImage(onWhite)
            g.Clear(Color.White)
            g.DrawImage(image, 0, 0)
        End Using
        image.Dispose()
        Return onWhite
    End Function

End Class
