' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6 (PowerPacks, not on Mono):
' Printers holds one stand-in printer device whose EndDoc writes the page into a "printed" folder
' beside the program: a PNG with each text at its CurrentX/CurrentY, and a text listing.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    ''' <summary>
    ''' Print records text with its font and position in millimetres, and EndDoc draws it all on one
    ''' fixed 300 by 200 mm page with no NewPage. DeviceName is fixed text, not an installed
    ''' printer's name.
    ''' </summary>
    Public Class Printer
        Private Const PixelsPerMm As Single = 4
        Private Const PageWidthMm As Single = 300
        Private Const PageHeightMm As Single = 200

        Private Class Item
            Public X, Y, Size As Single
            Public Bold, Italic As Boolean
            Public Text As String
        End Class

        Private ReadOnly Items As New List(Of Item)
        Public ScaleMode As Integer = 1
        Public DocumentName As String = ""
        Public FontSize As Single = 10
        Public FontBold As Boolean
        Public FontItalic As Boolean
        Public CurrentX As Single
        Public CurrentY As Single

        Public ReadOnly Property DeviceName As String
            Get
                Return "PNG Printer (stand-in)"
            End Get
        End Property

        ' Millimetres per unit of the ScaleMode: 6 mm, 7 cm, 1 twip.
        Private Function UnitMm() As Single
            ' ScaleMode values other than 6 and 7, such as 5 for inches, fall back to twips here,
            ' while the real Printer honours them.
            Select Case ScaleMode
                Case 6
                    Return 1
                Case 7
                    Return 10
                Case Else
                    Return 25.4F / 1440
            End Select
        End Function

        Public Sub Print(ByVal text As String)
            Items.Add(New Item With {.X = CurrentX * UnitMm(), .Y = CurrentY * UnitMm(), .Size = FontSize, .Bold = FontBold, .Italic = FontItalic, .Text = text})
            CurrentY += FontSize / 72 * 25.4F / UnitMm()
        End Sub

        Public Sub EndDoc()
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "printed")
            Directory.CreateDirectory(folder)
            Dim name As String = Path.Combine(folder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff"))
            Using page As New Bitmap(CInt(PageWidthMm * PixelsPerMm), CInt(PageHeightMm * PixelsPerMm)), g As Graphics = Graphics.FromImage(page), listing As New StreamWriter(name & ".txt")
                g.Clear(Color.White)
                listing.WriteLine(DocumentName)
                For Each it As Item In Items
                    Dim style As FontStyle = If(it.Bold, FontStyle.Bold, FontStyle.Regular) Or If(it.Italic, FontStyle.Italic, FontStyle.Regular)
                    Using font As New Font(FontFamily.GenericSansSerif, it.Size / 72 * 25.4F * PixelsPerMm, style, GraphicsUnit.Pixel)
                        g.DrawString(it.Text, font, Brushes.Black, it.X * PixelsPerMm, it.Y * PixelsPerMm)
                    End Using
                    listing.WriteLine(String.Join(vbTab, it.X.ToString("0.0"), it.Y.ToString("0.0"), it.Size.ToString("0.#"), it.Bold, it.Italic, it.Text))
                Next
                page.Save(name & ".png", ImageFormat.Png)
            End Using
            Items.Clear()
        End Sub
    End Class

    Public Class PrinterCollection
        Implements IEnumerable
        Private ReadOnly Devices As New List(Of Printer) From {New Printer()}

        Default Public ReadOnly Property Item(ByVal index As Integer) As Printer
            Get
                Return Devices(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Devices.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Devices.GetEnumerator()
        End Function
    End Class

    <HideModuleName()>
    Public Module PrinterModule
        Public ReadOnly Printers As New PrinterCollection
    End Module
End Namespace
