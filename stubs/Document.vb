' Stand-in for the host program's map document (Mindjet.MindManager.Interop.Document). A map file
' here is the stand-in's own plain XML (<Map><Topic Text=...>...</Topic></Map>, see README);
' Save writes back everything the add-in sets and reads.
Namespace Mindjet.MindManager.Interop

    Public Class Document
        Private ReadOnly _app As Application
        Friend UntitledName As String = ""

        Public Property FullName As String = ""
        Public Property Visible As Boolean
        Public Property CentralTopic As Topic
        Public ReadOnly Property Selection As New Selection
        Public Property ZoomOption As MmZoomOption

        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub

        ''' <summary>Backslash paths, as the add-in writes them, on this machine's file system.</summary>
        Friend Shared Function LocalPath(ByVal path As String) As String
            If System.IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\"c, "/"c)
            Return path
        End Function

        Friend Shared Function Load(ByVal app As Application, ByVal fullName As String) As Document
            Dim xml As New System.Xml.XmlDocument
            xml.Load(fullName)
            Dim doc As New Document(app)
            doc.FullName = fullName
            doc.CentralTopic = Topic.FromXml(doc, Nothing, CType(xml.DocumentElement.SelectSingleNode("Topic"), System.Xml.XmlElement))
            Return doc
        End Function

        ''' <summary>The file name.</summary>
        Public ReadOnly Property Name As String
            Get
                If FullName = "" Then Return UntitledName
                Return System.IO.Path.GetFileName(FullName)
            End Get
        End Property

        ''' <summary>The folder of the map file.</summary>
        Public ReadOnly Property Path As String
            Get
                If FullName = "" Then Return ""
                Return System.IO.Path.GetDirectoryName(FullName)
            End Get
        End Property

        Public ReadOnly Property Range(ByVal what As MmRange) As System.Collections.Generic.List(Of Topic)
            Get
                Dim all As New System.Collections.Generic.List(Of Topic)
                CentralTopic.Collect(all)
                Return all
            End Get
        End Property

        Public Sub Save()
            If FullName = "" Then Throw New InvalidOperationException("The map has no file yet.")
            Dim xml As New System.Xml.XmlDocument
            xml.AppendChild(xml.CreateXmlDeclaration("1.0", "utf-8", Nothing))
            Dim root As System.Xml.XmlElement = xml.CreateElement("Map")
            xml.AppendChild(root)
            root.AppendChild(CentralTopic.ToXml(xml))
            xml.Save(FullName)
        End Sub

        Public Sub SaveAs(ByVal FileName As String)
            FullName = System.IO.Path.GetFullPath(LocalPath(FileName))
            Save()
        End Sub

        Public Sub Close()
            _app.OpenDocuments.Remove(Me)
        End Sub

        Public Sub Activate()
            Visible = True
            _app.SetActive(Me)
        End Sub

        ''' <summary>
        ''' Only stores the option: nothing is redrawn or rescaled here, whereas the host zooms the
        ''' map view to fit.
        ''' </summary>
        Public Sub Zoom(ByVal opt As MmZoomOption)
            ZoomOption = opt
        End Sub
    End Class

    Public Class Selection
        Private ReadOnly _topics As New System.Collections.Generic.List(Of Topic)

        Public ReadOnly Property PrimaryTopic As Topic
            Get
                If _topics.Count = 0 Then Return Nothing
                Return _topics(0)
            End Get
        End Property

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return _topics.Count = 0
            End Get
        End Property

        ''' <summary>What the host's user does by clicking a topic.</summary>
        Public Sub [Set](ByVal topic As Topic)
            _topics.Clear()
            If topic IsNot Nothing Then _topics.Add(topic)
        End Sub

        Friend Sub Forget(ByVal topic As Topic)
            _topics.Remove(topic)
        End Sub
    End Class

End Namespace
