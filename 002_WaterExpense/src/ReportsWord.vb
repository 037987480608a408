' Drives one Word instance, created with each ReportsWord, through one current document that an
' Open overload must set before any save or export.
Imports Microsoft.Office.Interop

Public Class ReportsWord
    Dim oWordAppl As New Word.Application
    Dim oDoc As Word.Document

    ''' <summary>
    ''' Returns an empty string on success or the exception message on failure, so callers check the
    ''' result rather than catching errors.
    ''' </summary>
    Public Function Open(ByVal strFileName As String) As String
        Open = ""
        Try
            oDoc = oWordAppl.Documents.Open(FileName:=strFileName)
            oDoc.Activate()
        Catch ex As Exception
            Open = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Adds a blank document and makes it current; errors here are not caught.
    ''' </summary>
    Public Sub Open()
        oDoc = oWordAppl.Documents.Add
        oDoc.Activate()
    End Sub

    Public Sub Quit()
        oWordAppl.Application.Quit()
    End Sub

    Public Sub Save()
        oDoc.Save()
    End Sub

    Public Sub SaveAs(ByVal strFileName As String)
        ' Writes a PDF copy of the whole document; the open document keeps its own file name.
        oDoc.ExportAsFixedFormat(OutputFileName:=strFileName, ExportFormat:=Word.WdExportFormat.wdExportFormatPDF,
                                  OpenAfterExport:=False, OptimizeFor:=Word.WdExportOptimizeFor.wdExportOptimizeForPrint,
                                  Range:=Word.WdExportRange.wdExportAllDocument,
                                  From:=1, To:=1, Item:=Word.WdExportItem.wdExportDocumentContent, IncludeDocProps:=False,
                                  KeepIRM:=True, CreateBookmarks:=Word.WdExportCreateBookmarks.wdExportCreateNoBookmarks,
                                  DocStructureTags:=True, BitmapMissingFonts:=True, UseISO19005_1:=False)
    End Sub

    Public Sub SaveDocAs(ByVal strFileName As String)
        ' The extension becomes .doc, so "C:\Reports\May.docx" is saved as "C:\Reports\May.doc".
        Dim strFile As String = IO.Path.ChangeExtension(strFileName, "doc")
        oDoc.SaveAs(strFile, 0)
    End Sub
End Class
