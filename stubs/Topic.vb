' Stand-in for the host program's topic and its parts (Mindjet.MindManager.Interop.Topic, Task,
' Notes, TextLabels, Hyperlink, Attributes, TopicFinder, Color and the layout objects). Everything
' lives in memory and is written into the map file by Document.Save.
Imports System.Collections.Generic
Imports System.Xml

Namespace Mindjet.MindManager.Interop

    Public Class Topic
        Private ReadOnly _doc As Document
        Private _parent As Topic
        Private ReadOnly _subTopics As New List(Of Topic)
        Private ReadOnly _attributes As New Dictionary(Of String, Attributes)

        Public Property Text As String = ""
        Public Property TopicLabel As String = ""
        Public ReadOnly Property Notes As New Notes
        Public ReadOnly Property TextLabels As New TextLabels
        Public Property Hyperlink As Hyperlink
        Public ReadOnly Property Task As New Task
        Public ReadOnly Property FillColor As New TopicColor
        Public ReadOnly Property TextColor As New TopicColor
        Public ReadOnly Property Shape As New TopicShape
        ''' <summary>
        ''' Font here, Notes.Font, SubTopicsLayout and Boundary are kept in memory only: ToXml
        ''' writes none of them, so after Save and reopening they are back to their defaults,
        ''' whereas the host stores such formatting in the map file.
        ''' </summary>
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Icons As New Icons
        Public ReadOnly Property SubTopicsLayout As New SubTopicsLayout
        Public Property Boundary As Boundary
        Public ReadOnly Property ControlStripTypes As New List(Of String)

        Friend Sub New(ByVal doc As Document, ByVal parent As Topic)
            _doc = doc
            _parent = parent
        End Sub

        ''' <summary>The attributes of one namespace: Topic(ns), Topic.Item(ns).</summary>
        Default Public ReadOnly Property Item(ByVal nameSpaceUri As String) As Attributes
            Get
                If Not _attributes.ContainsKey(nameSpaceUri) Then _attributes(nameSpaceUri) = New Attributes
                Return _attributes(nameSpaceUri)
            End Get
        End Property

        ''' <summary>Topic.Attributes(ns), Topic.Attributes.Item(ns).</summary>
        Public ReadOnly Property Attributes As TopicAttributes
            Get
                Return New TopicAttributes(Me)
            End Get
        End Property

        Public Function HasAttributesNamespace(ByVal nameSpaceUri As String) As Boolean
            Return _attributes.ContainsKey(nameSpaceUri) AndAlso _attributes(nameSpaceUri).Count > 0
        End Function

        Public ReadOnly Property ParentTopic As Topic
            Get
                Return _parent
            End Get
        End Property

        Public ReadOnly Property SubTopics As List(Of Topic)
            Get
                Return New List(Of Topic)(_subTopics)
            End Get
        End Property

        Public ReadOnly Property IsCentralTopic As Boolean
            Get
                Return _parent Is Nothing
            End Get
        End Property

        Public ReadOnly Property IsMainTopic As Boolean
            Get
                Return _parent IsNot Nothing AndAlso _parent.IsCentralTopic
            End Get
        End Property

        Public ReadOnly Property IsSubTopic As Boolean
            Get
                Return _parent IsNot Nothing AndAlso Not _parent.IsCentralTopic
            End Get
        End Property

        Public Function AddSubTopic(ByVal text As String) As Topic
            Dim t As New Topic(_doc, Me) With {.Text = text}
            _subTopics.Add(t)
            Return t
        End Function

        Public Sub Delete()
            If _parent Is Nothing Then Throw New InvalidOperationException("The central topic cannot be deleted.")
            _parent._subTopics.Remove(Me)
            _doc.Selection.Forget(Me)
            _parent = Nothing
        End Sub

        Public ReadOnly Property HasHyperlink As Boolean
            Get
                Return Hyperlink IsNot Nothing
            End Get
        End Property

        Public Function CreateHyperlink(ByVal address As String) As Hyperlink
            Hyperlink = New Hyperlink(Me) With {.Address = address}
            Return Hyperlink
        End Function

        Public Function CreateBoundary() As Boundary
            Boundary = New Boundary
            Return Boundary
        End Function

        Public Sub AddControlStripType(ByVal typeName As String)
            If Not ControlStripTypes.Contains(typeName) Then ControlStripTypes.Add(typeName)
        End Sub

        Public Function NewTopicFinder() As TopicFinder
            Return New TopicFinder(Me)
        End Function

        Friend Sub Collect(ByVal all As List(Of Topic))
            all.Add(Me)
            For Each t As Topic In _subTopics
                t.Collect(all)
            Next
        End Sub

        Friend Shared Function FromXml(ByVal doc As Document, ByVal parent As Topic, ByVal el As XmlElement) As Topic
            Dim t As New Topic(doc, parent)
            t.Text = el.GetAttribute("Text")
            t.TopicLabel = el.GetAttribute("TopicLabel")
            t.FillColor.Value = el.GetAttribute("FillColor")
            t.TextColor.Value = el.GetAttribute("TextColor")
            t.Shape.Value = el.GetAttribute("Shape")
            For Each child As XmlElement In el.ChildNodes.OfType(Of XmlElement)()
                Select Case child.Name
                    Case "Notes" : t.Notes.Text = child.InnerText
                    Case "Label" : t.TextLabels.AddTextLabel(child.InnerText, True)
                    Case "Hyperlink" : t.CreateHyperlink(child.GetAttribute("Address"))
                    Case "Icon" : t.Icons.Names.Add(child.GetAttribute("Name"))
                    Case "ControlStrip" : t.AddControlStripType(child.GetAttribute("Type"))
                    Case "Task" : t.Task.FromXml(child)
                    Case "Attributes"
                        For Each a As XmlElement In child.SelectNodes("Attribute")
                            t(child.GetAttribute("Namespace")).SetAttributeValue(a.GetAttribute("Name"), a.GetAttribute("Value"))
                        Next
                    Case "Topic" : t._subTopics.Add(FromXml(doc, t, child))
                End Select
            Next
            Return t
        End Function

        Friend Function ToXml(ByVal xml As XmlDocument) As XmlElement
            Dim el As XmlElement = xml.CreateElement("Topic")
            el.SetAttribute("Text", Text)
            If TopicLabel <> "" Then el.SetAttribute("TopicLabel", TopicLabel)
            If FillColor.Value <> "" Then el.SetAttribute("FillColor", FillColor.Value)
            If TextColor.Value <> "" Then el.SetAttribute("TextColor", TextColor.Value)
            If Shape.Value <> "" Then el.SetAttribute("Shape", Shape.Value)
            If Notes.Text <> "" Then el.AppendChild(xml.CreateElement("Notes")).InnerText = Notes.Text
            For Each l As TextLabel In TextLabels
                el.AppendChild(xml.CreateElement("Label")).InnerText = l.Name
            Next
            If Hyperlink IsNot Nothing Then CType(el.AppendChild(xml.CreateElement("Hyperlink")), XmlElement).SetAttribute("Address", Hyperlink.Address)
            For Each icon As String In Icons.Names
                CType(el.AppendChild(xml.CreateElement("Icon")), XmlElement).SetAttribute("Name", icon)
            Next
            For Each kv In _attributes
                If kv.Value.Count = 0 Then Continue For
                Dim ns As XmlElement = CType(el.AppendChild(xml.CreateElement("Attributes")), XmlElement)
                ns.SetAttribute("Namespace", kv.Key)
                For Each a In kv.Value.Values
                    Dim ae As XmlElement = CType(ns.AppendChild(xml.CreateElement("Attribute")), XmlElement)
                    ae.SetAttribute("Name", a.Key)
                    ae.SetAttribute("Value", a.Value)
                Next
            Next
            If Task.HasInfo Then el.AppendChild(Task.ToXml(xml))
            For Each s As String In ControlStripTypes
                CType(el.AppendChild(xml.CreateElement("ControlStrip")), XmlElement).SetAttribute("Type", s)
            Next
            For Each t As Topic In _subTopics
                el.AppendChild(t.ToXml(xml))
            Next
            Return el
        End Function
    End Class

    ''' <summary>The attribute sets of a topic, by namespace.</summary>
    Public Class TopicAttributes
        Private ReadOnly _topic As Topic
        Friend Sub New(ByVal topic As Topic)
            _topic = topic
        End Sub
        Default Public ReadOnly Property Item(ByVal nameSpaceUri As String) As Attributes
            Get
                Return _topic(nameSpaceUri)
            End Get
        End Property
    End Class

    ''' <summary>The attributes of one namespace on one topic.</summary>
    Public Class Attributes
        Friend ReadOnly Values As New Dictionary(Of String, String)
        Public ReadOnly Property Count As Integer
            Get
                Return Values.Count
            End Get
        End Property
        ''' <summary>"" when the attribute is not set.</summary>
        Public Function GetAttributeValue(ByVal name As String) As String
            Dim v As String = Nothing
            If Values.TryGetValue(name, v) Then Return v
            Return ""
        End Function
        Public Sub SetAttributeValue(ByVal name As String, ByVal value As String)
            Values(name) = value
        End Sub
        Public Sub DeleteAttribute(ByVal name As String)
            Values.Remove(name)
        End Sub
    End Class

    Public Class Notes
        Public Property Text As String = ""
        Public ReadOnly Property Font As New Font
        Public Sub Insert(ByVal text As String)
            Me.Text &= text
        End Sub
        ''' <summary>
        ''' Does nothing here, because Insert has already changed Text, whereas in the host changes
        ''' made through Notes take effect when Commit is called.
        ''' </summary>
        Public Sub Commit()
        End Sub
    End Class

    Public Class TextLabel
        Public Property Name As String
    End Class

    Public Class TextLabels
        Inherits System.Collections.ObjectModel.Collection(Of TextLabel)
        Public Function AddTextLabel(ByVal text As String, ByVal atEnd As Boolean) As TextLabel
            Dim l As New TextLabel With {.Name = text}
            If atEnd Then Add(l) Else Insert(0, l)
            Return l
        End Function
        Public Sub RemoveAll()
            Clear()
        End Sub
    End Class

    Public Class Hyperlink
        Private ReadOnly _topic As Topic
        Friend Sub New(ByVal topic As Topic)
            _topic = topic
        End Sub
        Public Property Address As String = ""
        Public Sub Delete()
            If _topic.Hyperlink Is Me Then _topic.Hyperlink = Nothing
        End Sub
    End Class

    ''' <summary>Task fields; a topic is a task topic once any of them is set.</summary>
    Public Class Task
        Private _complete As Integer = -1
        Private _priority As MmTaskPriority
        Private _start, _due As Date
        Private _unit As MmDurationUnit = MmDurationUnit.mmDurationUnitDay
        Private _duration As Double
        Private _resources As String = ""
        Public Property HasInfo As Boolean

        ''' <summary>-1 when not set, else 0 to 100.</summary>
        Public Property Complete As Integer
            Get
                Return _complete
            End Get
            Set(ByVal value As Integer)
                _complete = value : HasInfo = True
            End Set
        End Property
        Public ReadOnly Property IsDone As Boolean
            Get
                Return _complete = 100
            End Get
        End Property
        Public Property Priority As MmTaskPriority
            Get
                Return _priority
            End Get
            Set(ByVal value As MmTaskPriority)
                _priority = value : HasInfo = True
            End Set
        End Property
        Public Property StartDate As Date
            Get
                Return _start
            End Get
            Set(ByVal value As Date)
                _start = value : HasInfo = True
            End Set
        End Property
        Public Property DueDate As Date
            Get
                Return _due
            End Get
            Set(ByVal value As Date)
                _due = value : HasInfo = True
            End Set
        End Property
        Public Property DurationUnit As MmDurationUnit
            Get
                Return _unit
            End Get
            Set(ByVal value As MmDurationUnit)
                _unit = value : HasInfo = True
            End Set
        End Property
        Public Property Resources As String
            Get
                Return _resources
            End Get
            Set(ByVal value As String)
                _resources = value : HasInfo = True
            End Set
        End Property
        Public Sub SetDuration(ByVal unit As MmDurationUnit, ByVal value As Double)
            _unit = unit : _duration = value : HasInfo = True
        End Sub
        ''' <summary>
        ''' The unit argument is ignored and the number stored by SetDuration comes back unchanged:
        ''' SetDuration(mmDurationUnitDay, 2) then GetDuration(mmDurationUnitHour) gives 2 here,
        ''' whereas the host gives the duration expressed in the unit asked for.
        ''' </summary>
        Public Function GetDuration(ByVal unit As MmDurationUnit) As Double
            Return _duration
        End Function

        Friend Sub FromXml(ByVal el As XmlElement)
            HasInfo = True
            If el.HasAttribute("Complete") Then _complete = CInt(el.GetAttribute("Complete"))
            If el.HasAttribute("Priority") Then _priority = CType(CInt(el.GetAttribute("Priority")), MmTaskPriority)
            If el.GetAttribute("StartDate") <> "" Then _start = Date.Parse(el.GetAttribute("StartDate"), Globalization.CultureInfo.InvariantCulture)
            If el.GetAttribute("DueDate") <> "" Then _due = Date.Parse(el.GetAttribute("DueDate"), Globalization.CultureInfo.InvariantCulture)
            If el.GetAttribute("Duration") <> "" Then _duration = Double.Parse(el.GetAttribute("Duration"), Globalization.CultureInfo.InvariantCulture)
            If el.GetAttribute("DurationUnit") <> "" Then _unit = CType([Enum].Parse(GetType(MmDurationUnit), el.GetAttribute("DurationUnit")), MmDurationUnit)
            _resources = el.GetAttribute("Resources")
        End Sub

        Friend Function ToXml(ByVal xml As XmlDocument) As XmlElement
            Dim el As XmlElement = xml.CreateElement("Task")
            Dim inv = Globalization.CultureInfo.InvariantCulture
            el.SetAttribute("Complete", _complete.ToString(inv))
            el.SetAttribute("Priority", CInt(_priority).ToString(inv))
            If _start <> Date.MinValue Then el.SetAttribute("StartDate", _start.ToString("s", inv))
            If _due <> Date.MinValue Then el.SetAttribute("DueDate", _due.ToString("s", inv))
            el.SetAttribute("Duration", _duration.ToString(inv))
            el.SetAttribute("DurationUnit", _unit.ToString())
            el.SetAttribute("Resources", _resources)
            Return el
        End Function
    End Class

    ''' <summary>Raises TopicFound for each topic under the start topic that meets the criteria
    ''' (CriteriaMask 16: the topic carries task information).</summary>
    Public Class TopicFinder
        Private ReadOnly _start As Topic
        Public Property IncludeTopicTypes As Integer
        Public Property CriteriaMask As Integer
        Public Event TopicFound(ByVal topic As Topic)

        Friend Sub New(ByVal start As Topic)
            _start = start
        End Sub

        Public Sub Start()
            Dim all As New List(Of Topic)
            _start.Collect(all)
            all.Remove(_start)
            For Each t As Topic In all
                ' IncludeTopicTypes is never read and only bit 16 of CriteriaMask is tested, so
                ' with a mask of 0 every topic under the start topic is reported; the host also
                ' filters by the topic types given.
                If (CriteriaMask And 16) = 0 OrElse t.Task.HasInfo Then RaiseEvent TopicFound(t)
            Next
        End Sub
    End Class

    Public Class TopicColor
        ''' <summary>#AARRGGBB, or "" when not set.</summary>
        Public Property Value As String = ""
        Public Sub SetARGB(ByVal alpha As Integer, ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer)
            Value = String.Format("#{0:X2}{1:X2}{2:X2}{3:X2}", alpha, red, green, blue)
        End Sub
    End Class

    Public Class TopicShape
        Public Property Value As String = ""
        ''' <summary>
        ''' Only the standard shape is kept, as its member name; floating and callout are ignored,
        ''' whereas the host sets a shape for each of those topic kinds.
        ''' </summary>
        Public Sub SetTypes(ByVal standard As MmStandardTopicShape, ByVal floating As MmFloatingTopicShape, ByVal callout As MmCalloutTopicShape)
            Value = standard.ToString()
        End Sub
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Double
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Underline As Boolean
    End Class

    Public Class Icons
        Public ReadOnly Names As New List(Of String)
        ''' <summary>
        ''' atEnd is ignored and the icon is always appended, whereas the host puts it first when
        ''' atEnd is False; TextLabels.AddTextLabel does honour the flag.
        ''' </summary>
        Public Sub AddStockIcon(ByVal icon As MmStockIcon, ByVal atEnd As Boolean)
            Names.Add(icon.ToString())
        End Sub
    End Class

    Public Class SubTopicsLayout
        Public Property ConnectionStyle As MmSubTopicsConnectionStyle
        Public Property TopicGrowthDirection As MmTopicGrowthDirection
    End Class

    Public Class Boundary
        Public Property Shape As MmBoundaryShape
        Public ReadOnly Property FillColor As New TopicColor
        Public ReadOnly Property LineColor As New TopicColor
        Public Property LineWidth As Double
        Public Property LineDashStyle As MmLineDashStyle
    End Class

End Namespace
