' Declares a Windows Forms dialog with group boxes, buttons, labels, text boxes, a combo box, a
' tree view, an image list and a file-open dialog, plus a large block of private string fields
' that hold per-entry data. The fields form parallel families keyed by a numbered prefix (Process,
' path, dA, activity), with one field per property such as _Name, _Path, _BookMark, _UserGuidance
' or _OGCGuidance. A given entry's values are found by matching that prefix across the groups.
' Every field is a String and starts as Nothing until assigned. Dispose releases the designer's
' component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSchema
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the component container throws,
        ' so the form's own handle and child controls are still torn down.
        Try
            ' Managed components are released only when disposing is True, meaning an explicit
            ' Dispose call. On a finalizer pass (False), other managed objects may already be
            ' finalized and must not be touched. The Nothing check covers a form whose container
            ' was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag through lets the base Form run its matching managed or
            ' unmanaged cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the form's other partial code bind with Handles clauses.
    ''' Assigning a new object to one of these fields moves those bindings to it. Friend access
    ''' makes the controls reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Apply As System.Windows.Forms.Button
    Friend WithEvents lblGuideText As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a component rather than a visible control. It shows a modal file picker only when
    ''' ShowDialog is called, and afterwards holds the chosen path in its FileName property.
    ''' </summary>
    Friend WithEvents ofdPath As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The user's choice is read through SelectedIndex or SelectedItem. SelectedIndex is -1 when
    ''' nothing is selected, so code reading it must handle that case.
    ''' </summary>
    Friend WithEvents cboSelectSchema As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectSchema As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Nodes can show images from an ImageList once the tree's ImageList property is set. Their
    ''' ImageIndex values then index that list's Images from 0.
    ''' </summary>
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Images here are addressed by zero-based index or by key. A control shows them only after its
    ''' ImageList property is pointed at this list.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnDelete As System.Windows.Forms.Button

    ''' <summary>
    ''' These schema-level values are kept apart from the numbered entry groups below. Because every
    ''' field here is Nothing until assigned, comparisons should treat Nothing and an empty string
    ''' alike: VB's = operator does, String.Equals does not.
    ''' </summary>
    Private SchemaName As String
    Private SchemaDescription As String
    ''' <summary>
    ''' Seven Process entries, numbered 1 to 7 without gaps. Unlike the dA entries they carry no _Id
    ''' suffix. They have _Name, _UserGuidance and _OGCGuidance companions further down, but no
    ''' _Path or _BookMark ones.
    ''' </summary>
    Private Process1 As String
    Private Process2 As String
    Private Process3 As String
    Private Process4 As String
    Private Process5 As String
    Private Process6 As String
    Private Process7 As String
    ''' <summary>
    ''' Three path entries, numbered 1 to 3. They have _Name, _Path and _BookMark companions but no
    ''' guidance fields, so code that walks every property of every entry must skip guidance for
    ''' these.
    ''' </summary>
    Private path1 As String
    Private path2 As String
    Private path3 As String
    ''' <summary>
    ''' The dA numbering is sparse: 1, 2, 4, 6, 7 and 8, then 12, 14, 16 and 18, then 19 to 25. That
    ''' is seventeen numbered entries, plus X1 and X2, nineteen in all. A loop over a plain numeric
    ''' range would hit missing numbers such as 3 or 5, so each existing entry has to be named.
    ''' </summary>
    Private dA1_Id As String
    Private dA2_Id As String
    Private dA4_Id As String
    Private dA6_Id As String
    Private dA7_Id As String
    Private dA8_Id As String
    Private dA12_Id As String
    Private dA14_Id As String
    Private dA16_Id As String
    Private dA18_Id As String
    Private dA19_Id As String
    Private dA20_Id As String
    Private dA21_Id As String
    Private dA22_Id As String
    Private dA23_Id As String
    Private dA24_Id As String
    Private dA25_Id As String
    ''' <summary>
    ''' X1 and X2 follow the same per-property pattern as the numbered dA entries and appear in
    ''' every dA group below.
    ''' </summary>
    Private dAX1_Id As String
    Private dAX2_Id As String


    ''' <summary>
    ''' Display names, one per Process, path and dA entry. The dA numbers here match the _Id group
    ''' exactly. Adding a dA entry therefore means adding a field to each of the six dA groups: _Id,
    ''' _Name, _Path, _BookMark, _UserGuidance and _OGCGuidance.
    ''' </summary>
    Private Process1_Name As String
    Private Process2_Name As String
    Private Process3_Name As String
    Private Process4_Name As String
    Private Process5_Name As String
    Private Process6_Name As String
    Private Process7_Name As String
    Private path1_Name As String
    Private path2_Name As String
    Private path3_Name As String
    Private dA1_Name As String
    Private dA2_Name As String
    Private dA4_Name As String
    Private dA6_Name As String
    Private dA7_Name As String
    Private dA8_Name As String
    Private dA12_Name As String
    Private dA14_Name As String
    Private dA16_Name As String
    Private dA18_Name As String
    Private dA19_Name As String
    Private dA20_Name As String
    Private dA21_Name As String
    Private dA22_Name As String
    Private dA23_Name As String
    Private dA24_Name As String
    Private dA25_Name As String
    Private dAX1_Name As String
    Private dAX2_Name As String

    ''' <summary>
    ''' Path values exist only for the path and dA entries, not for Process or activity ones.
    ''' </summary>
    Private path1_Path As String
    Private path2_Path As String
    Private path3_Path As String
    Private dA1_Path As String
    Private dA2_Path As String
    Private dA4_Path As String
    Private dA6_Path As String
    Private dA7_Path As String
    Private dA8_Path As String
    Private dA12_Path As String
    Private dA14_Path As String
    Private dA16_Path As String
    Private dA18_Path As String
    Private dA19_Path As String
    Private dA20_Path As String
    Private dA21_Path As String
    Private dA22_Path As String
    Private dA23_Path As String
    Private dA24_Path As String
    Private dA25_Path As String
    Private dAX1_Path As String
    Private dAX2_Path As String

    ''' <summary>
    ''' BookMark values cover exactly the same entries as the _Path group, so each entry that has a
    ''' _Path also has a _BookMark.
    ''' </summary>
    Private path1_BookMark As String
    Private path2_BookMark As String
    Private path3_BookMark As String
    Private dA1_BookMark As String
    Private dA2_BookMark As String
    Private dA4_BookMark As String
    Private dA6_BookMark As String
    Private dA7_BookMark As String
    Private dA8_BookMark As String
    Private dA12_BookMark As String
    Private dA14_BookMark As String
    Private dA16_BookMark As String
    Private dA18_BookMark As String
    Private dA19_BookMark As String
    Private dA20_BookMark As String
    Private dA21_BookMark As String
    Private dA22_BookMark As String
    Private dA23_BookMark As String
    Private dA24_BookMark As String
    Private dA25_BookMark As String
    Private dAX1_BookMark As String
    Private dAX2_BookMark As String

    ''' <summary>
    ''' Guidance text comes in two parallel kinds, _UserGuidance and _OGCGuidance. Each is kept for
    ''' Process, dA and activity entries; path entries have neither.
    ''' </summary>
    Private Process1_UserGuidance As String
    Private Process2_UserGuidance As String
    Private Process3_UserGuidance As String
    Private Process4_UserGuidance As String
    Private Process5_UserGuidance As String
    Private Process6_UserGuidance As String
    Private Process7_UserGuidance As String

    Private dA1_UserGuidance As String
    Private dA2_UserGuidance As String
    Private dA4_UserGuidance As String
    Private dA6_UserGuidance As String
    Private dA7_UserGuidance As String
    Private dA8_UserGuidance As String
    Private dA12_UserGuidance As String
    Private dA14_UserGuidance As String
    Private dA16_UserGuidance As String
    Private dA18_UserGuidance As String
    Private dA19_UserGuidance As String
    Private dA20_UserGuidance As String
    Private dA21_UserGuidance As String
    Private dA22_UserGuidance As String
    Private dA23_UserGuidance As String
    Private dA24_UserGuidance As String
    Private dA25_UserGuidance As String
    Private dAX1_UserGuidance As String
    Private dAX2_UserGuidance As String

    ''' <summary>
    ''' This group covers the same Process set as the _UserGuidance group, so both kinds of guidance
    ''' exist for each Process number from 1 to 7.
    ''' </summary>
    Private Process1_OGCGuidance As String
    Private Process2_OGCGuidance As String
    Private Process3_OGCGuidance As String
    Private Process4_OGCGuidance As String
    Private Process5_OGCGuidance As String
    Private Process6_OGCGuidance As String
    Private Process7_OGCGuidance As String

    Private dA1_OGCGuidance As String
    Private dA2_OGCGuidance As String
    Private dA4_OGCGuidance As String
    Private dA6_OGCGuidance As String
    Private dA7_OGCGuidance As String
    Private dA8_OGCGuidance As String
    Private dA12_OGCGuidance As String
    Private dA14_OGCGuidance As String
    Private dA16_OGCGuidance As String
    Private dA18_OGCGuidance As String
    Private dA19_OGCGuidance As String
    Private dA20_OGCGuidance As String
    Private dA21_OGCGuidance As String
    Private dA22_OGCGuidance As String
    Private dA23_OGCGuidance As String
    Private dA24_OGCGuidance As String
    Private dA25_OGCGuidance As String
    Private dAX1_OGCGuidance As String
    Private dAX2_OGCGuidance As String


    ''' <summary>
    ''' Forty activity entries, numbered 1 to 40 without gaps, so unlike dA they fit a simple
    ''' counted range. Like Process they have no _Id suffix. They have _Name and both guidance
    ''' fields but no _Path or _BookMark.
    ''' </summary>
    Private activity1 As String
    Private activity2 As String
    Private activity3 As String
    Private activity4 As String
    Private activity5 As String
    Private activity6 As String
    Private activity7 As String
    Private activity8 As String
    Private activity9 As String
    Private activity10 As String
    Private activity11 As String
    Private activity12 As String
    Private activity13 As String
    Private activity14 As String
    Private activity15 As String
    Private activity16 As String
    Private activity17 As String
    Private activity18 As String
    Private activity19 As String
    Private activity20 As String
    Private activity21 As String
    Private activity22 As String
    Private activity23 As String
    Private activity24 As String
    Private activity25 As String
    Private activity26 As String
    Private activity27 As String
    Private activity28 As String
    Private activity29 As String
    Private activity30 As String
    Private activity31 As String
    Private activity32 As String
    Private activity33 As String
    Private activity34 As String
    Private activity35 As String
    Private activity36 As String
    Private activity37 As String
    Private activity38 As String
    Private activity39 As String
    Private activity40 As String


    ''' <summary>
    ''' Names for activities 1 to 40, one for each number in the bare activity group above.
    ''' </summary>
    Private activity1_Name As String
    Private activity2_Name As String
    Private activity3_Name As String
    Private activity4_Name As String
    Private activity5_Name As String
    Private activity6_Name As String
    Private activity7_Name As String
    Private activity8_Name As String
    Private activity9_Name As String
    Private activity10_Name As String
    Private activity11_Name As String
    Private activity12_Name As String
    Private activity13_Name As String
    Private activity14_Name As String
    Private activity15_Name As String
    Private activity16_Name As String
    Private activity17_Name As String
    Private activity18_Name As String
    Private activity19_Name As String
    Private activity20_Name As String
    Private activity21_Name As String
    Private activity22_Name As String
    Private activity23_Name As String
    Private activity24_Name As String
    Private activity25_Name As String
    Private activity26_Name As String
    Private activity27_Name As String
    Private activity28_Name As String
    Private activity29_Name As String
    Private activity30_Name As String
    Private activity31_Name As String
    Private activity32_Name As String
    Private activity33_Name As String
    Private activity34_Name As String
    Private activity35_Name As String
    Private activity36_Name As String
    Private activity37_Name As String
    Private activity38_Name As String
    Private activity39_Name As String
    Private activity40_Name As String

    ''' <summary>
    ''' User guidance for the same forty activities, numbered 1 to 40 as in the name group.
    ''' </summary>
    Private activity1_UserGuidance As String
    Private activity2_UserGuidance As String
    Private activity3_UserGuidance As String
    Private activity4_UserGuidance As String
    Private activity5_UserGuidance As String
    Private activity6_UserGuidance As String
    Private activity7_UserGuidance As String
    Private activity8_UserGuidance As String
    Private activity9_UserGuidance As String
    Private activity10_UserGuidance As String
    Private activity11_UserGuidance As String
    Private activity12_UserGuidance As String
    Private activity13_UserGuidance As String
    Private activity14_UserGuidance As String
    Private activity15_UserGuidance As String
    Private activity16_UserGuidance As String
    Private activity17_UserGuidance As String
    Private activity18_UserGuidance As String
    Private activity19_UserGuidance As String
    Private activity20_UserGuidance As String
    Private activity21_UserGuidance As String
    Private activity22_UserGuidance As String
    Private activity23_UserGuidance As String
    Private activity24_UserGuidance As String
    Private activity25_UserGuidance As String
    Private activity26_UserGuidance As String
    Private activity27_UserGuidance As String
    Private activity28_UserGuidance As String
    Private activity29_UserGuidance As String
    Private activity30_UserGuidance As String
    Private activity31_UserGuidance As String
    Private activity32_UserGuidance As String
    Private activity33_UserGuidance As String
    Private activity34_UserGuidance As String
    Private activity35_UserGuidance As String
    Private activity36_UserGuidance As String
    Private activity37_UserGuidance As String
    Private activity38_UserGuidance As String
    Private activity39_UserGuidance As String
    Private activity40_UserGuidance As String

    ''' <summary>
    ''' The second guidance kind for activities 1 to 40, parallel to the _UserGuidance group above.
    ''' </summary>
    Private activity1_OGCGuidance As String
    Private activity2_OGCGuidance As String
    Private activity3_OGCGuidance As String
    Private activity4_OGCGuidance As String
    Private activity5_OGCGuidance As String
    Private activity6_OGCGuidance As String
    Private activity7_OGCGuidance As String
    Private activity8_OGCGuidance As String
    Private activity9_OGCGuidance As String
    Private activity10_OGCGuidance As String
    Private activity11_OGCGuidance As String
    Private activity12_OGCGuidance As String
    Private activity13_OGCGuidance As String
    Private activity14_OGCGuidance As String
    Private activity15_OGCGuidance As String
    Private activity16_OGCGuidance As String
    Private activity17_OGCGuidance As String
    Private activity18_OGCGuidance As String
    Private activity19_OGCGuidance As String
    Private activity20_OGCGuidance As String
    Private activity21_OGCGuidance As String
    Private activity22_OGCGuidance As String
    Private activity23_OGCGuidance As String
    Private activity24_OGCGuidance As String
    Private activity25_OGCGuidance As String
    Private activity26_OGCGuidance As String
    Private activity27_OGCGuidance As String
    Private activity28_OGCGuidance As String
    Private activity29_OGCGuidance As String
    Private activity30_OGCGuidance As String
    Private activity31_OGCGuidance As String
    Private activity32_OGCGuidance As String
    Private activity33_OGCGuidance As String
    Private activity34_OGCGuidance As String
    Private activity35_OGCGuidance As String
    Private activity36_OGCGuidance As String
    Private activity37_OGCGuidance As String
    Private activity38_OGCGuidance As String
    Private activity39_OGCGuidance As String
    ''' <summary>
    ''' activity40 is the last entry in every activity group. Raising the count means adding a field
    ''' to each of the four activity groups: bare, _Name, _UserGuidance and _OGCGuidance.
    ''' </summary>
    Private activity40_OGCGuidance As String

End Class
