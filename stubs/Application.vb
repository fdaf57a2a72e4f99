' Stand-in for the host program's application object (Mindjet.MindManager.Interop.Application).
' The host itself is not rebuilt: this keeps the open maps in memory, and the commands, control
' strip types, task panes and ribbon that an add-in registers, so a host (the example, a test) can
' list them and raise a command's Click and UpdateState.
Namespace Mindjet.MindManager.Interop

    Public Class Application
        Friend ReadOnly OpenDocuments As New System.Collections.Generic.List(Of Document)
        Private _active As Document

        Public Property Width As Integer = 1200
        Public ReadOnly Property Commands As New Commands
        Public ReadOnly Property ControlStripTypeRegistry As New ControlStripTypeRegistry
        Public ReadOnly Property TaskPanes As New TaskPanes
        Public ReadOnly Property Ribbon As New Ribbon

        ''' <summary>The visible maps; Documents(False) also holds the hidden ones.</summary>
        Public ReadOnly Property Documents(Optional ByVal VisibleOnly As Boolean = True) As Documents
            Get
                Return New Documents(Me, VisibleOnly)
            End Get
        End Property

        ''' <summary>Application(False) is Documents(False).</summary>
        Default Public ReadOnly Property Item(ByVal VisibleOnly As Boolean) As Documents
            Get
                Return New Documents(Me, VisibleOnly)
            End Get
        End Property

        Public ReadOnly Property AllDocuments As Documents
            Get
                Return New Documents(Me, False)
            End Get
        End Property

        ''' <summary>The map last opened visibly or activated.</summary>
        Public ReadOnly Property ActiveDocument As Document
            Get
                If _active IsNot Nothing AndAlso OpenDocuments.Contains(_active) Then Return _active
                For i As Integer = OpenDocuments.Count - 1 To 0 Step -1
                    If OpenDocuments(i).Visible Then Return OpenDocuments(i)
                Next
                Return Nothing
            End Get
        End Property

        Friend Sub SetActive(ByVal doc As Document)
            _active = doc
        End Sub
    End Class

    Public Class Documents
        Implements System.Collections.IEnumerable
        Private ReadOnly _app As Application
        Private ReadOnly _visibleOnly As Boolean

        Friend Sub New(ByVal app As Application, ByVal visibleOnly As Boolean)
            _app = app
            _visibleOnly = visibleOnly
        End Sub

        Private Function List() As System.Collections.Generic.List(Of Document)
            Return _app.OpenDocuments.FindAll(Function(d) d.Visible OrElse Not _visibleOnly)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return List().Count
            End Get
        End Property

        ''' <summary>1-based, as in the host.</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As Document
            Get
                Return List()(index - 1)
            End Get
        End Property

        ''' <summary>Reads a map file, or returns it when it is open already.</summary>
        Public Function Open(ByVal FileName As String, Optional ByVal Password As String = "", Optional ByVal Visible As Boolean = True) As Document
            Dim full As String = System.IO.Path.GetFullPath(Document.LocalPath(FileName))
            Dim doc As Document = _app.OpenDocuments.Find(Function(d) String.Equals(d.FullName, full, StringComparison.OrdinalIgnoreCase))
            If doc Is Nothing Then
                doc = Document.Load(_app, full)
                _app.OpenDocuments.Add(doc)
            End If
            If Visible Then
                doc.Visible = True
                _app.SetActive(doc)
            End If
            Return doc
        End Function

        ''' <summary>An unsaved copy of a map file.</summary>
        Public Function AddFromTemplate(ByVal TemplateFileName As String, Optional ByVal DocumentName As String = "", Optional ByVal Visible As Boolean = True) As Document
            Dim doc As Document = Document.Load(_app, System.IO.Path.GetFullPath(Document.LocalPath(TemplateFileName)))
            doc.FullName = ""
            doc.UntitledName = If(DocumentName = "", "Map" & (_app.OpenDocuments.Count + 1), DocumentName)
            doc.Visible = Visible
            _app.OpenDocuments.Add(doc)
            If Visible Then _app.SetActive(doc)
            Return doc
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return List().GetEnumerator()
        End Function
    End Class

End Namespace
