' Stand-in for the host program's command, control strip, task pane and ribbon registries
' (Mindjet.MindManager.Interop). They keep what an add-in registers, so a host (the example, a
' test) can list it and raise a command's Click and UpdateState as the host's user would.
Imports System.Collections.Generic

Namespace Mindjet.MindManager.Interop

    Public Class Command
        Public Property ProgId As String
        Public Property Name As String
        Public Property Caption As String
        Public Property ToolTip As String
        Public Property ImagePath As String
        Public Property LargeImagePath As String
        Public Property BasicCommand As Boolean
        Public Property AutomaticCallbackContext As Object
        Public Event Click()
        Public Event UpdateState(ByRef pEnabled As Boolean, ByRef pChecked As Boolean)

        ''' <summary>What the host does when its user clicks the command.</summary>
        Public Sub Execute()
            RaiseEvent Click()
        End Sub

        ''' <summary>What the host asks before it draws the command: is it enabled?</summary>
        Public Function QueryEnabled() As Boolean
            Dim enabled As Boolean = True, checked As Boolean = False
            RaiseEvent UpdateState(enabled, checked)
            Return enabled
        End Function
    End Class

    Public Class Commands
        Inherits System.Collections.ObjectModel.Collection(Of Command)
        Public Overloads Function Add(ByVal progId As String, ByVal name As String) As Command
            Dim c As New Command With {.ProgId = progId, .Name = name}
            MyBase.Add(c)
            Return c
        End Function
    End Class

    Public Class ControlStripType
        Public Property Name As String
        Public Property IconPath As String
        Public Property FriendlyName As String
        Public Property Command As Command
    End Class

    Public Class ControlStripTypeRegistry
        Inherits System.Collections.ObjectModel.Collection(Of ControlStripType)
        Public Function RegisterControlStripType(ByVal name As String, ByVal iconPath As String, ByVal showAlways As Boolean) As ControlStripType
            Dim t As New ControlStripType With {.Name = name, .IconPath = iconPath}
            Add(t)
            Return t
        End Function
    End Class

    Public Class TaskPane
        Public Property WindowHandle As Integer
        Public Property Caption As String
        Public Property Visible As Boolean
        Public Property TabVisible As Boolean = True
        Public Property Width As Integer
        Public Property Active As Boolean
        Public Sub Activate()
            Active = True
        End Sub
    End Class

    Public Class TaskPanes
        Inherits System.Collections.ObjectModel.Collection(Of TaskPane)
        Public Overloads Function Add(ByVal hWnd As Integer, ByVal imagePath As String, ByVal caption As String, ByVal uniqueId As String) As TaskPane
            Dim p As New TaskPane With {.WindowHandle = hWnd, .Caption = caption}
            MyBase.Add(p)
            Return p
        End Function
    End Class

    Public Class Ribbon
        Public ReadOnly Property Tabs As New RibbonTabs
    End Class

    Public Class RibbonTabs
        Inherits System.Collections.ObjectModel.Collection(Of ribbonTab)
        Public Overloads Function Add(ByVal caption As String, ByVal urn As String) As ribbonTab
            Dim t As New ribbonTab(Me) With {.Caption = caption, .Urn = urn}
            MyBase.Add(t)
            Return t
        End Function
    End Class

    Public Class ribbonTab
        Private ReadOnly _owner As RibbonTabs
        Friend Sub New(ByVal owner As RibbonTabs)
            _owner = owner
            Groups = New RibbonGroups(Me)
        End Sub
        Public Property Caption As String
        Public Property Urn As String
        Public ReadOnly Property Groups As RibbonGroups
        Public Sub Delete()
            _owner.Remove(Me)
        End Sub
    End Class

    Public Class RibbonGroups
        Inherits System.Collections.ObjectModel.Collection(Of RibbonGroup)
        Private ReadOnly _tab As ribbonTab
        Friend Sub New(ByVal tab As ribbonTab)
            _tab = tab
        End Sub
        Public Overloads Function Add(ByVal caption As String, ByVal urn As String) As RibbonGroup
            Dim g As New RibbonGroup(Me) With {.Caption = caption, .Urn = urn}
            MyBase.Add(g)
            Return g
        End Function
    End Class

    Public Class RibbonGroup
        Private ReadOnly _owner As RibbonGroups
        Friend Sub New(ByVal owner As RibbonGroups)
            _owner = owner
        End Sub
        Public Property Caption As String
        Public Property Urn As String
        Public ReadOnly Property GroupControls As New GroupControls
        Public Sub Delete()
            _owner.Remove(Me)
        End Sub
    End Class

    ''' <summary>The buttons of a ribbon group; Nothing stands for a separator.</summary>
    Public Class GroupControls
        Inherits System.Collections.ObjectModel.Collection(Of Command)
        ''' <summary>
        ''' The index is ignored and the button is always appended after the group's existing
        ''' controls, where the host places it at the given position; AddSeparator below does the
        ''' same with Nothing.
        ''' </summary>
        Public Sub AddButton(ByVal command As Command, ByVal index As Integer)
            Add(command)
        End Sub
        Public Sub AddSeparator(ByVal index As Integer)
            Add(Nothing)
        End Sub
    End Class

End Namespace
