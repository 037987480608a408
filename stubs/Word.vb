' Stand-in for Microsoft Word's interop assembly (Microsoft.Office.Interop.Word), which is not
' served here and needs Word and COM. Word is a host program: this keeps only what ReportsWord
' calls, so that it builds and runs; documents are not rendered.
Namespace Global.Microsoft.Office.Interop.Word

    Public Enum WdExportFormat
        wdExportFormatPDF = 17
    End Enum

    Public Enum WdExportOptimizeFor
        wdExportOptimizeForPrint = 0
    End Enum

    Public Enum WdExportRange
        wdExportAllDocument = 0
    End Enum

    Public Enum WdExportItem
        wdExportDocumentContent = 0
    End Enum

    Public Enum WdExportCreateBookmarks
        wdExportCreateNoBookmarks = 0
    End Enum

    Public Class Application
        Public ReadOnly Property Documents As New Documents

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Sub Quit()
            Documents.Clear()
        End Sub
    End Class

    Public Class Documents
        Inherits System.Collections.Generic.List(Of Document)

        ''' <summary>
        ''' Returns a new empty document without reading the file, unlike Word, which loads the
        ''' file's content.
        ''' </summary>
        Public Function Open(FileName As Object) As Document
            If Not System.IO.File.Exists(CStr(FileName)) Then
                Throw New System.IO.FileNotFoundException("The file was not found.", CStr(FileName))
            End If
            Return Add()
        End Function

        Public Overloads Function Add() As Document
            Dim oDoc As New Document
            Add(oDoc)
            Return oDoc
        End Function
    End Class

    Public Class Document
        Public Sub Activate()
        End Sub

        Public Sub Save()
        End Sub

        Public Sub SaveAs(FileName As Object, Optional FileFormat As Object = Nothing)
        End Sub

        ''' <summary>
        ''' Writes nothing in this stub, unlike Word, which saves the document as a PDF or XPS file
        ''' at OutputFileName.
        ''' </summary>
        Public Sub ExportAsFixedFormat(OutputFileName As String, ExportFormat As WdExportFormat,
                Optional OpenAfterExport As Boolean = False,
                Optional OptimizeFor As WdExportOptimizeFor = WdExportOptimizeFor.wdExportOptimizeForPrint,
                Optional Range As WdExportRange = WdExportRange.wdExportAllDocument,
                Optional From As Integer = 1, Optional [To] As Integer = 1,
                Optional Item As WdExportItem = WdExportItem.wdExportDocumentContent,
                Optional IncludeDocProps As Boolean = True, Optional KeepIRM As Boolean = True,
                Optional CreateBookmarks As WdExportCreateBookmarks = WdExportCreateBookmarks.wdExportCreateNoBookmarks,
                Optional DocStructureTags As Boolean = True, Optional BitmapMissingFonts As Boolean = True,
                Optional UseISO19005_1 As Boolean = False)
        End Sub
    End Class
End Namespace
