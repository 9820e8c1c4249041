' Cuts a combined PDF into one file per employee and post-processes each file with the PDFNet
' library. Main_Split and Main_SplitNSDL walk the source in page blocks, build a list of 1-based
' page numbers for each employee, and pass it to MergeFiles or MergeFilesNSDL, which copy those
' pages into a new document; the NSDL variant also inserts two cropped pages from a per-PAN PDF.
' When an output file exists, ChangeToHttps rewrites a link address in it and AttachPDF appends an
' optional per-employee PDF through MergePDF. MergeFiles and MergeFilesNSDL share the module-level
' in_doc and src_page fields, so their calls must not overlap.
Imports System.IO
Imports System.Collections
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports SecureBlackbox.PDF
Imports SecureBlackbox.PKI
Imports SecureBlackbox
Imports System.Web.Mail
Imports System.EventArgs
Imports pdftron
Imports pdftron.Common
Imports pdftron.SDF
Imports pdftron.PDF

Module ModuleSplitter

    Public PDFPageCount As Double = 0
    ''' <summary>
    ''' Source documents held at module level by MergeFiles and MergeFilesNSDL; each call reopens
    ''' them and closes them before returning, including in MergeFilesNSDL's error path.
    ''' </summary>
    Private in_doc As PDFDoc
    Private NSDL_in_doc As PDFDoc
    Private SplitAfterEvery As Integer = 5
    Private src_page As PageIterator
    Public Function Split_PDF(ByVal sFilePath As String, ByVal SplitAfter As Double, ByVal EmpCodes() As String) As Boolean


    End Function
    Public Function ADDPAGE(ByVal sFilePath As String, ByVal OPFileName As String) As String

    End Function
    ''' <summary>
    ''' PageList needs at least two entries, since indexes 0 and 1 are read directly. The output
    ''' order is PageList(0), NSDL pages 1 and 2, PageList(1), then the remaining entries in order.
    ''' </summary>
    Public Sub MergeFilesNSDL(ByVal PageList() As String, ByVal DestFilename As String, ByVal SourceFile As String, ByVal NSDLFilePath As String, ByVal PAN As String)
        Dim NSDLFileNameEndsWith As String = "_" & AYear & ".pdf"
        Try

            PDFNet.Initialize("YOUR_PDFNET_LICENSE_KEY")

            ' Doubled backslashes are collapsed, so a path given with or without a trailing
            ' backslash yields one separator before PAN & "_" & AYear & ".pdf".
            Dim NSDL_filename As String = Replace((NSDLFilePath) & "\", "\\", "\") & PAN & NSDLFileNameEndsWith

            ' A missing NSDL file is logged by appending the PAN as a line to NSDLMissing, and no
            ' output is written, so the caller's FileExists check skips the follow-on steps.
            If My.Computer.FileSystem.FileExists(NSDL_filename) = False Then
                My.Computer.FileSystem.WriteAllText(NSDLMissing, PAN & vbCrLf, True)
                Exit Sub
            End If

            in_doc = New pdftron.PDF.PDFDoc(SourceFile)

            NSDL_in_doc = New pdftron.PDF.PDFDoc(NSDL_filename)
            in_doc.InitSecurityHandler()
            NSDL_in_doc.InitSecurityHandler()
            src_page = in_doc.GetPageIterator()

            Dim dst_doc As PDFDoc = New PDFDoc
            Dim pg_head As Page = in_doc.GetPage(CInt(PageList(0)))
            dst_doc.PagePushBack(pg_head)

            pg_head = NSDL_in_doc.GetPage(1)
            ' Keeps the crop box's x range and top edge but raises the bottom edge to 50, e.g. a
            ' box of 0,0,595,842 becomes 0,50,595,842, hiding the bottom 50 units.
            Dim crop As Rect = New Rect(pg_head.GetCropBox.x1, 50.0, pg_head.GetCropBox.x2, pg_head.GetCropBox.y2)
            pg_head.SetCropBox(crop)
            dst_doc.PagePushBack(pg_head)
            pg_head = NSDL_in_doc.GetPage(2)
            Dim crop1 As Rect = New Rect(pg_head.GetCropBox.x1, 50.0, pg_head.GetCropBox.x2, pg_head.GetCropBox.y2)
            pg_head.SetCropBox(crop1)
            dst_doc.PagePushBack(pg_head)

            pg_head = in_doc.GetPage(CInt(PageList(1)))

            dst_doc.PagePushBack(pg_head)
            For i As Integer = 2 To (PageList.Length - 1)
                Dim pg_obj As Page = in_doc.GetPage(CInt(PageList(i)))
                dst_doc.PagePushBack(pg_obj)
                src_page.Next()
            Next

            ' A SaveOptions value of 0 sets no option flags; ChangeToHttps saves with e_linearized
            ' instead.
            dst_doc.Save(DestFilename, CType(0, SDFDoc.SaveOptions))
            in_doc.Close()
            NSDL_in_doc.Close()

            dst_doc.Close()
            PDFNet.Terminate()

        Catch ex As Exception
            MsgBox("error while organising. Description: " & ex.ToString)
            My.Computer.FileSystem.WriteAllText(NSDLMissing, PAN & vbCrLf, True)
            NSDLMissingCount = True
            If in_doc IsNot Nothing Then in_doc.Close()
            If NSDL_in_doc IsNot Nothing Then NSDL_in_doc.Close()
        End Try
    End Sub
    Public Sub RemoveFooter(ByVal FileName As String)

    End Sub

    ''' <summary>
    ''' Copies the listed 1-based page numbers from SourceFile into a new document in list order and
    ''' saves it as DestFilename. Any error is only shown in a message box, so DestFilename may not
    ''' be written.
    ''' </summary>
    Public Sub MergeFiles(ByVal PageList() As String, ByVal DestFilename As String, ByVal SourceFile As String)
        Try


            PDFNet.Initialize("YOUR_PDFNET_LICENSE_KEY")

            in_doc = New pdftron.PDF.PDFDoc(SourceFile)

            in_doc.InitSecurityHandler()
            src_page = in_doc.GetPageIterator()

            Dim dst_doc As PDFDoc = New PDFDoc
            For i As Integer = 0 To (PageList.Length - 1)
                Dim pg_obj As Page = in_doc.GetPage(CInt(PageList(i)))
                dst_doc.PagePushBack(pg_obj)
                src_page.Next()
            Next

            dst_doc.Save(DestFilename, CType(0, SDFDoc.SaveOptions))
            in_doc.Close()

            dst_doc.Close()

        Catch ex As Exception
            MsgBox("error while organising. Description: " & ex.ToString)

        End Try
    End Sub

    Public Sub Main_Split(ByVal sSourceFile As String, ByVal sDestFile() As String, ByVal iSplitAfter As Integer, ByVal s80G() As String, ByVal EmpCount As Double, ByVal sEmployeeNumber() As String, ByVal isF16_SalAnnx As Boolean, ByVal isNSDLMergeAllowed As Boolean, ByVal NSDLFILEpath As String, ByVal sPAN() As String)
        Dim counter As Integer = 0
        ' Expected page count of the source, grown by one for each employee whose s80G value adds
        ' a page.
        Dim totalcount As Double = EmpCount * iSplitAfter
        Dim BaseSplitAfter As Integer = iSplitAfter
        Dim SkippedPages As Integer = 0
        Dim i As Integer = 0

        While i <= totalcount - 1
            ' Stops once every destination file is used, even if pages remain in the source.
            If sDestFile.Length <= counter Then
                Exit While
            End If
            iSplitAfter = BaseSplitAfter
            ' Val yields 0 for non-numeric text, so only a positive number adds the extra page to
            ' this employee's block.
            If Val(s80G(counter)) > 0 Then
                iSplitAfter += 1
                totalcount += 1
            End If
            Dim Pages(iSplitAfter - 1) As String
            ' In annexure mode the list is one shorter, because the fourth page of the block
            ' (iPage 3) is left out, e.g. i=0 and a block of 5 gives pages 1,2,3,5.
            If isF16_SalAnnx = True Then
                ReDim Pages(iSplitAfter - 2)
            End If
            SkippedPages = 0
            For iPage As Integer = 0 To (iSplitAfter - 1)
                If isF16_SalAnnx = True Then
                    If iPage <> 3 Then
                        Pages(SkippedPages) = (i + iPage + 1)
                        SkippedPages += 1
                    End If
                Else
                    Pages(iPage) = (i + iPage + 1)
                End If
            Next
            If isNSDLMergeAllowed = True Then
                MergeFilesNSDL(Pages, sDestFile(counter), sSourceFile, NSDLFILEpath, sPAN(counter))
            Else
                MergeFiles(Pages, sDestFile(counter), sSourceFile)

            End If
            ' A merge that failed wrote no file, so the follow-on steps are skipped.
            If My.Computer.FileSystem.FileExists(sDestFile(counter)) Then
                ChangeToHttps(sDestFile(counter))
                AttachPDF(sEmployeeNumber(counter), sDestFile(counter))
            End If
            counter += 1
            ' Advances by the full block size, so the page skipped in annexure mode is stepped
            ' over rather than given to the next employee.
            i += iSplitAfter
        End While
    End Sub

    Public Sub Main_SplitNSDL(ByVal sSourceFile As String, ByVal sDestFile() As String, ByVal iSplitAfter As Integer, ByVal s80G() As String, ByVal EmpCount As Double, ByVal sEmployeeNumber() As String, ByVal isF16_SalAnnx As Boolean, ByVal isNSDLMergeAllowed As Boolean, ByVal NSDLFILEpath As String, ByVal sPAN() As String, ByVal gISgenerateForm12BA As Boolean)
        Dim counter As Integer = 0
        ' Each employee's block is 5 pages with the annexure, else 4, as the loop below steps.
        Dim totalcount As Double = EmpCount * IIf(isF16_SalAnnx, 5, 4)
        Dim BaseSplitAfter As Integer = iSplitAfter
        Dim SkippedPages As Integer = 0
        Dim i As Integer = 0
        ' Local copy that shadows the module field; it is set per case inside the loop and stays 5
        ' if the loop below never runs.
        Dim SplitAfterEvery As Integer = 5
        While i <= totalcount - 1
            If sDestFile.Length <= counter Then
                Exit While
            End If
            iSplitAfter = BaseSplitAfter
            If Val(s80G(counter)) > 0 Then
                iSplitAfter += 1
                totalcount += 1
            End If
            ' Holds iSplitAfter-2 source pages; MergeFilesNSDL inserts the two NSDL pages after
            ' the first, so each output has iSplitAfter pages in total.
            Dim Pages(iSplitAfter - 3) As String

            SkippedPages = 0
            For iPage As Integer = 0 To (iSplitAfter - 3)
                ' The two cases without the annexure build the same consecutive list and both step
                ' 4 pages.
                If isF16_SalAnnx = False And gISgenerateForm12BA = False Then
                    SplitAfterEvery = 4
                    Pages(iPage) = (i + iPage + 1)
                ElseIf isF16_SalAnnx = False And gISgenerateForm12BA = True Then
                    SplitAfterEvery = 4
                    Pages(iPage) = (i + iPage + 1)
                ElseIf isF16_SalAnnx = True And gISgenerateForm12BA = False Then
                    SplitAfterEvery = 5
                    If iPage >= 3 Then
                        ' Skips the fourth page of the block, e.g. i=0 gives pages 1,2,3,5 (and 6
                        ' for an extra 80G page) once index 3 is reached.
                        Pages(iPage) = (i + iPage + 2)
                    Else
                        Pages(iPage) = (i + iPage + 1)
                    End If
                ElseIf isF16_SalAnnx = True And gISgenerateForm12BA = True Then
                    SplitAfterEvery = 5
                    Pages(iPage) = (i + iPage + 1)
                End If
            Next
            MergeFilesNSDL(Pages, sDestFile(counter), sSourceFile, NSDLFILEpath, sPAN(counter))
            If My.Computer.FileSystem.FileExists(sDestFile(counter)) Then
                ChangeToHttps(sDestFile(counter))
                AttachPDF(sEmployeeNumber(counter), sDestFile(counter))
            End If

            counter += 1
            ' The next block starts a fixed 4 or 5 pages on, plus the extra page from s80G.
            i += SplitAfterEvery + iSplitAfter - BaseSplitAfter
        End While
    End Sub

    ''' <summary>
    ''' Only the first page is examined, because the outer loop ends after one pass, and on it only
    ''' the first URI link is rewritten before the inner loop exits. The file is then saved over
    ''' itself, linearized.
    ''' </summary>
    Public Sub ChangeToHttps(ByVal sFile As String)
        ' Initialize PDFNet
        PDFNet.Initialize("YOUR_PDFNET_LICENSE_KEY")

        ' Open the PDF
        Dim doc As pdftron.PDF.PDFDoc = New pdftron.PDF.PDFDoc(sFile)
        doc.InitSecurityHandler()

        Dim itr As PageIterator = doc.GetPageIterator()
        While itr.HasNext()
            Console.WriteLine("Page {0:d}: ", itr.GetPageNumber())

            ' process annotations in the current page
            Dim cur_page As Page = itr.Current()
            Dim num_annots As Integer = cur_page.GetNumAnnots()

            Dim i As Integer
            i = 0
            While i < num_annots
                ' Read the next annotation in the document page
                Dim cur_annot As Annot = cur_page.GetAnnot(i)

                ' Output some common annotation properties if the annotation is valid
                If cur_annot.IsValid() Then
                    ' The annotation type, position and GoTo target are only written to the
                    ' console; just URI links change the document.
                    Console.WriteLine("Annot Type: {0:s}", cur_annot.GetSDFObj().Get("Subtype").Value().GetName())
                    Dim annot_rect As Rect = cur_annot.GetRect()
                    Console.WriteLine("  Position: {0:f}, {1:f}, {2:f}, {3:f}", annot_rect.x1, annot_rect.y1, annot_rect.x2, annot_rect.y2)

                    ' Retrieve some additional properties for link annotations
                    Dim annot_type As Annot.Type = cur_annot.GetType()
                    If annot_type = Annot.Type.e_Link Then
                        Dim link As Annots.Link = New Annots.Link(cur_annot)
                        ' Retrieve and process link actions
                        Dim link_action As Action = link.GetAction()
                        If link_action.IsValid() Then
                            If link_action.GetType() = Action.Type.e_GoTo Then
                                ' Get the target page of a local link action
                                Dim dest As Destination = link_action.GetDest()
                                If dest.IsValid() Then
                                    Dim page_num As Integer = dest.GetPage().GetIndex()
                                    Console.WriteLine("  Links to: page number {0:d} in this document", page_num)
                                End If
                            ElseIf link_action.GetType() = Action.Type.e_URI Then
                                ' Replace the URI of a URI action with its secure address
                                Dim link_uri As String = link_action.GetSDFObj().Get("URI").Value().GetAsPDFText()
                                ' Builds a new URI action on the same document whose address has
                                ' the plain address replaced by its secure form; other URIs pass
                                ' through Replace unchanged.
                                Dim action1 As pdftron.PDF.Action = Action.CreateURI(doc.GetSDFDoc(), Replace(link_uri, "http://www.taxportal.example", "https://taxportal.example"))
                                link.SetAction(action1)
                                Exit While
                            End If
                        End If
                    ElseIf annot_type = Annot.Type.e_Widget Then

                    ElseIf annot_type = Annot.Type.e_FileAttachment Then

                    End If

                End If
                i = i + 1
            End While
            Exit While
        End While

        ' Save the file
        doc.Save(sFile, SDFDoc.SaveOptions.e_linearized)
        doc.Close()

    End Sub

    ''' <summary>
    ''' PDFAttach is a path template in which "&lt;EmpNo&gt;" is replaced by the employee number and
    ''' ".pdf" is appended. Nothing happens if the template is blank or the resulting file does not
    ''' exist.
    ''' </summary>
    Public Sub AttachPDF(ByVal EmployeeNumber As String, ByVal WhichPDFtoAttach As String)
        If PDFAttach = "" Then Exit Sub

        Dim PDFpath As String = Replace(PDFAttach, "<EmpNo>", EmployeeNumber) & ".pdf"
        If My.Computer.FileSystem.FileExists(PDFpath) = False Then Exit Sub
        MergePDF(PDFpath, WhichPDFtoAttach)
    End Sub

    ''' <summary>
    ''' Appends every page of ThisPDF after the existing pages of IntoThisPDF and saves the result
    ''' over IntoThisPDF.
    ''' </summary>
    Public Sub MergePDF(ByVal ThisPDF As String, ByVal IntoThisPDF As String)
        Try
            Dim in_doc As PDFDoc

            PDFNet.Initialize("YOUR_PDFNET_LICENSE_KEY")
            in_doc = New PDFDoc(ThisPDF)
            in_doc.InitSecurityHandler()

            Dim dst_doc As PDFDoc
            dst_doc = New PDFDoc(IntoThisPDF)

            Dim pages_to_attach As ArrayList = New ArrayList()
            Dim itr As PageIterator = in_doc.GetPageIterator()
            While itr.HasNext()
                pages_to_attach.Add(itr.Current())
                itr.Next()
            End While

            ' ImportPages copies the gathered pages into dst_doc in one call; only the returned
            ' copies are pushed back, since the originals still belong to in_doc.
            Dim r As ArrayList = dst_doc.ImportPages(pages_to_attach)
            For i As Integer = 0 To (r.Count - 1)
                dst_doc.PagePushBack(CType(r.Item(i), Page))
            Next

            dst_doc.Save(IntoThisPDF, CType(0, SDFDoc.SaveOptions))
            in_doc.Close()
            dst_doc.Close()
        Catch ex As Exception
            ' Errors are only shown in a message box, so IntoThisPDF keeps its earlier content.
            MsgBox("error while organising. Description: " & ex.ToString)
        End Try
    End Sub

End Module
