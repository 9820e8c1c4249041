' Stand-in for PDFNet (pdftron.*), which isn't served: the members ModuleSplitter calls, handed on to
' PDFsharp. A PDFDoc opened from a file is read for modification; when its pages are pushed into
' another document, the file is read once more in import mode, as PDFsharp needs.
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports PdfSharp.Pdf.Annotations
Imports PdfSharp.Pdf.Advanced

Namespace Global.pdftron
    ''' <summary>
    ''' Page, Annot, Action and Destination each keep their owning PDFDoc and look up PdfSharp
    ''' objects through it when called; the license key passed to Initialize is ignored.
    ''' </summary>
    Public Class PDFNet
        Public Shared Sub Initialize(licenseKey As String)
        End Sub

        Public Shared Sub Terminate()
        End Sub
    End Class
End Namespace

Namespace Global.pdftron.Common
    Public Class PDFNetException
        Inherits Exception
    End Class
End Namespace

Namespace Global.pdftron.SDF
    Public Class SDFDoc
        Public Enum SaveOptions
            e_incremental = 1
            e_remove_unused = 2
            e_linearized = 16
        End Enum
        Friend Owner As PDF.PDFDoc
    End Class

    ' A PDF object: a dictionary (Get), a name (GetName) or a string (GetAsPDFText).
    Public Class Obj
        Friend ReadOnly Item As PdfItem

        Friend Sub New(item As PdfItem)
            Me.Item = item
        End Sub

        Public Function [Get](key As String) As DictIterator
            Dim dict As PdfDictionary = TryCast(If(TypeOf Item Is PdfReference, CType(Item, PdfReference).Value, Item), PdfDictionary)
            Return New DictIterator(New Obj(If(dict Is Nothing, Nothing, dict.Elements("/" & key))))
        End Function

        Public Function GetName() As String
            Return If(Item Is Nothing, "", Item.ToString().TrimStart("/"c))
        End Function

        Public Function GetAsPDFText() As String
            Return If(TypeOf Item Is PdfString, CType(Item, PdfString).Value, If(Item Is Nothing, "", Item.ToString()))
        End Function
    End Class

    Public Class DictIterator
        Private ReadOnly found As Obj

        Friend Sub New(found As Obj)
            Me.found = found
        End Sub

        Public Function Value() As Obj
            Return found
        End Function
    End Class
End Namespace

Namespace Global.pdftron.PDF
    Public Class Rect
        Public x1, y1, x2, y2 As Double

        Public Sub New(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
            Me.x1 = x1 : Me.y1 = y1 : Me.x2 = x2 : Me.y2 = y2
        End Sub
    End Class

    Public Class PDFDoc
        Private ReadOnly path As String
        Private imported As PdfDocument
        Friend ReadOnly Document As PdfDocument

        Public Sub New()
            Document = New PdfDocument()
        End Sub

        Public Sub New(filename As String)
            path = filename
            Document = PdfReader.Open(filename, PdfDocumentOpenMode.Modify)
        End Sub

        ' The same file read in import mode, for pages pushed into another document.
        Friend Function ImportDocument() As PdfDocument
            If imported Is Nothing Then imported = If(path Is Nothing, Document, PdfReader.Open(path, PdfDocumentOpenMode.Import))
            Return imported
        End Function

        Public Sub InitSecurityHandler()
        End Sub

        Public Function GetPageCount() As Integer
            Return Document.PageCount
        End Function

        Public Function GetPage(number As Integer) As Page
            Return New Page(Me, number - 1)
        End Function

        Public Function GetPageIterator() As PageIterator
            Return New PageIterator(Me)
        End Function

        Public Sub PagePushBack(page As Page)
            Dim added As PdfPage = Document.AddPage(If(page.Owner Is Me, page.PdfPage, page.Owner.ImportDocument().Pages(page.Index)))
            If page.Crop IsNot Nothing Then added.CropBox = New PdfRectangle(New PdfSharp.Drawing.XPoint(page.Crop.x1, page.Crop.y1), New PdfSharp.Drawing.XPoint(page.Crop.x2, page.Crop.y2))
        End Sub

        ''' <summary>
        ''' The pages are returned as they are, still owned by their source document, whereas the
        ''' real method copies them into this document and returns new pages.
        ''' </summary>
        Public Function ImportPages(pages As ArrayList) As ArrayList
            Return New ArrayList(pages)
        End Function

        Public Function GetSDFDoc() As SDF.SDFDoc
            Return New SDF.SDFDoc With {.Owner = Me}
        End Function

        ''' <summary>
        ''' The save options are ignored, so incremental, linearized or unused-object saving is not
        ''' done, unlike the real library.
        ''' </summary>
        Public Sub Save(filename As String, options As SDF.SDFDoc.SaveOptions)
            Document.Save(filename)
        End Sub

        Public Sub Close()
            Document.Dispose()
            If imported IsNot Nothing AndAlso imported IsNot Document Then imported.Dispose()
        End Sub
    End Class

    Public Class Page
        Friend ReadOnly Owner As PDFDoc
        Friend ReadOnly Index As Integer
        Friend Crop As Rect

        Friend Sub New(owner As PDFDoc, index As Integer)
            Me.Owner = owner
            Me.Index = index
        End Sub

        Friend ReadOnly Property PdfPage As PdfPage
            Get
                Return Owner.Document.Pages(Index)
            End Get
        End Property

        Public Function GetIndex() As Integer
            Return Index + 1
        End Function

        Public Function GetCropBox() As Rect
            If Crop IsNot Nothing Then Return Crop
            Dim box As PdfRectangle = If(PdfPage.CropBox.IsEmpty, PdfPage.MediaBox, PdfPage.CropBox)
            Return New Rect(box.X1, box.Y1, box.X2, box.Y2)
        End Function

        ''' <summary>
        ''' The box is kept only on this Page object and is never written to the PDF; PagePushBack
        ''' alone applies it, and another Page from GetPage for the same page does not see it,
        ''' unlike the real method, which changes the page itself.
        ''' </summary>
        Public Sub SetCropBox(box As Rect)
            Crop = box
        End Sub

        Public Function GetNumAnnots() As Integer
            Return PdfPage.Annotations.Count
        End Function

        Public Function GetAnnot(index As Integer) As Annot
            Return New Annot(Owner, PdfPage.Annotations(index))
        End Function
    End Class

    Public Class PageIterator
        Private ReadOnly doc As PDFDoc
        Private index As Integer = 0

        Friend Sub New(doc As PDFDoc)
            Me.doc = doc
        End Sub

        Public Function HasNext() As Boolean
            Return index < doc.GetPageCount()
        End Function

        Public Sub [Next]()
            index += 1
        End Sub

        Public Function Current() As Page
            Return doc.GetPage(index + 1)
        End Function

        Public Function GetPageNumber() As Integer
            Return index + 1
        End Function
    End Class

    Public Class Annot
        Public Enum Type
            e_Text = 0
            e_Link = 1
            e_Widget = 19
            e_FileAttachment = 16
            e_Unknown = 99
        End Enum

        Friend ReadOnly Owner As PDFDoc
        Friend ReadOnly Annotation As PdfAnnotation

        Friend Sub New(owner As PDFDoc, annotation As PdfAnnotation)
            Me.Owner = owner
            Me.Annotation = annotation
        End Sub

        Public Function IsValid() As Boolean
            Return Annotation IsNot Nothing
        End Function

        Public Function GetSDFObj() As SDF.Obj
            Return New SDF.Obj(Annotation)
        End Function

        Public Function GetRect() As Rect
            Dim r As PdfRectangle = Annotation.Rectangle
            Return New Rect(r.X1, r.Y1, r.X2, r.Y2)
        End Function

        ''' <summary>
        ''' A /Text annotation gives e_Unknown, since e_Text is never returned, unlike the real
        ''' library.
        ''' </summary>
        Public Shadows Function [GetType]() As Type
            Select Case Annotation.Elements.GetName("/Subtype")
                Case "/Link" : Return Type.e_Link
                Case "/Widget" : Return Type.e_Widget
                Case "/FileAttachment" : Return Type.e_FileAttachment
                Case Else : Return Type.e_Unknown
            End Select
        End Function
    End Class

    Public Class Action
        Public Enum Type
            e_GoTo = 0
            e_URI = 5
            e_Unknown = 99
        End Enum

        Friend ReadOnly Dictionary As PdfDictionary
        Friend ReadOnly Owner As PDFDoc

        Friend Sub New(owner As PDFDoc, dictionary As PdfDictionary)
            Me.Owner = owner
            Me.Dictionary = dictionary
        End Sub

        Public Function IsValid() As Boolean
            Return Dictionary IsNot Nothing
        End Function

        Public Shadows Function [GetType]() As Type
            Select Case Dictionary.Elements.GetName("/S")
                Case "/GoTo" : Return Type.e_GoTo
                Case "/URI" : Return Type.e_URI
                Case Else : Return Type.e_Unknown
            End Select
        End Function

        Public Function GetDest() As Destination
            Return New Destination(Owner, Dictionary.Elements.GetArray("/D"))
        End Function

        Public Function GetSDFObj() As SDF.Obj
            Return New SDF.Obj(Dictionary)
        End Function

        Public Shared Function CreateURI(doc As SDF.SDFDoc, uri As String) As Action
            Dim d As New PdfDictionary(doc.Owner.Document)
            d.Elements.SetName("/S", "/URI")
            d.Elements.SetString("/URI", uri)
            Return New Action(doc.Owner, d)
        End Function
    End Class

    Public Class Destination
        Private ReadOnly owner As PDFDoc
        Private ReadOnly array As PdfArray

        Friend Sub New(owner As PDFDoc, array As PdfArray)
            Me.owner = owner
            Me.array = array
        End Sub

        Public Function IsValid() As Boolean
            Return array IsNot Nothing AndAlso array.Elements.Count > 0
        End Function

        Public Function GetPage() As Page
            Dim target As PdfItem = array.Elements(0)
            For i As Integer = 0 To owner.Document.PageCount - 1
                If owner.Document.Pages(i).Reference Is target Then Return New Page(owner, i)
            Next
            Return New Page(owner, 0)
        End Function
    End Class
End Namespace

Namespace Global.pdftron.PDF.Annots
    Public Class Link
        Private ReadOnly annot As Annot

        Public Sub New(annot As Annot)
            Me.annot = annot
        End Sub

        Public Function GetAction() As Action
            Return New Action(annot.Owner, annot.Annotation.Elements.GetDictionary("/A"))
        End Function

        Public Sub SetAction(action As Action)
            annot.Annotation.Elements("/A") = action.Dictionary
        End Sub
    End Class
End Namespace
