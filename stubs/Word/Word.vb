' Stand-in for Word's interop assembly (Microsoft.Office.Interop.Word): Word is a host program that
' cannot be had here. It holds only the members JPG to DOC Converter calls. A document keeps the
' pictures put into it, and ShowMe prints them to standard output, one line a picture.
Imports System.Drawing
Imports System.Globalization
Imports System.IO

Public Class Application
    Public ReadOnly Property Documents As New Documents
    Public Property Visible As Boolean

    Public Sub ShowMe()
        For Each Doc As Document In Documents.Items
            For Each Shape As InlineShape In Doc.Shapes
                Console.WriteLine(String.Format(CultureInfo.InvariantCulture, "{0}: {1:0.0} x {2:0.0} pt", Shape.FileName, Shape.Width, Shape.Height))
            Next
        Next
    End Sub
End Class

Public Class Documents
    Friend ReadOnly Items As New List(Of Document)

    Public Function Add() As Document
        Add = New Document
        Items.Add(Add)
    End Function
End Class

Public Class Document
    Friend ReadOnly Shapes As New List(Of InlineShape)

    Public Function Range(Start As Integer, [End] As Integer) As Range
        Return New Range(Me, Start, [End])
    End Function

    ' One character for each picture, then the closing paragraph mark.
    Public ReadOnly Property Content As Range
        Get
            Return New Range(Me, 0, Shapes.Count + 1)
        End Get
    End Property
End Class

Public Class Range
    Public ReadOnly Property [End] As Integer
    Public ReadOnly Property InlineShapes As InlineShapes

    Friend Sub New(Doc As Document, Start As Integer, [End] As Integer)
        Me.End = [End]
        InlineShapes = New InlineShapes(Doc, Start)
    End Sub

    ' The stand-in keeps no selection.
    Public Sub [Select]()
    End Sub
End Class

Public Class InlineShapes
    Private ReadOnly Doc As Document
    Private ReadOnly Position As Integer

    Friend Sub New(Doc As Document, Position As Integer)
        Me.Doc = Doc
        Me.Position = Position
    End Sub

    ' Reads the whole file at once, so the caller may delete it afterwards. The shape gets the
    ' picture's own size in points (72 a inch) from its pixels and resolution, 96 DPI where the
    ' file names none. Its name is the part after the last slash or backslash.
    Public Function AddPicture(FileName As String, LinkToFile As Object, SaveWithDocument As Object, Range As Object) As InlineShape
        Using Picture As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(FileName)))
            AddPicture = New InlineShape With {
                .FileName = FileName.Substring(FileName.LastIndexOfAny({"/"c, "\"c}) + 1),
                .Width = Points(Picture.Width, Picture.HorizontalResolution),
                .Height = Points(Picture.Height, Picture.VerticalResolution)}
        End Using
        Doc.Shapes.Insert(Position, AddPicture)
    End Function

    Private Shared Function Points(Pixels As Integer, Resolution As Single) As Single
        Return Pixels * 72 / If(Resolution > 0, Resolution, 96)
    End Function
End Class

Public Class InlineShape
    Friend FileName As String
    Public Property Width As Single
    Public Property Height As Single
End Class
