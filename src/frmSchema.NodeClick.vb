' Shows the stored details of a node clicked in TreeView1 by copying them into TextBox1 to
' TextBox4, then calls SaveSchema. The node's Tag string picks which form members are shown: each
' tag maps to the members that use it as a prefix, such as dA7_Name or activity12_UserGuidance.
' Before anything is shown, DisableTextBoxes runs and the Apply button is turned off, so every
' click starts from the same locked state. Tag "X", and any tag with no matching Case, skip the
' copy step. SaveSchema still runs after every click that gets past the Tag check.
Partial Public Class frmSchema
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on a click with any mouse button. It works from e.Node, the node under the pointer,
    ''' rather than TreeView1.SelectedNode, which may not yet point to that node when the event
    ''' fires. For tags that match a Case, each call leaves the four boxes showing that node's
    ''' values and then saves.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' Called first, before any Tag test, so the boxes are put in their disabled state whatever
        ' kind of node was clicked, including "X" nodes and tags with no Case below.
        DisableTextBoxes()
        ' Each node click starts with Apply switched off, and this handler itself never sets it
        ' back to True, so a new selection does not carry over an enabled Apply from the previous
        ' node.
        Apply.Enabled = False
        ' Every node this event can reach needs a Tag, because ToString is called on it here,
        ' outside the Try, so anything thrown on this line is not handled by the Catch below.
        ' Nodes tagged "X" get no values copied into the boxes, but the If closes before
        ' SaveSchema, so saving still happens for them.
        If Not e.Node.Tag.ToString() = "X" Then
            ' Only the copying of values is guarded. An exception while reading any of the stored
            ' members is reported in a message box, and the handler then goes on to SaveSchema.
            Try
                ' The Tag text is compared with each Case in turn, and the first exact match runs.
                ' A tag equal to none of the listed values runs no branch, writes nothing to the
                ' boxes and raises no error.
                Select Case e.Node.Tag.ToString
                    ' The dA and dAX tags form the only group that fills all four boxes from
                    ' stored members: name, path and both guidance texts. The numbering has gaps
                    ' (there is no dA3 case, for example), so a node tagged with an unlisted
                    ' number falls through and shows no values.
                    Case "dA1"
                        ' Every branch keeps the same layout: TextBox1 gets the name, TextBox2 the
                        ' path, TextBox3 the OGCGuidance value and TextBox4 the UserGuidance
                        ' value. A new branch must keep this order so that each box always shows
                        ' the same field. A member holding Nothing shows as an empty box, because
                        ' setting TextBox.Text to Nothing gives an empty string.
                        TextBox1.Text = dA1_Name
                        TextBox2.Text = dA1_Path
                        TextBox3.Text = dA1_OGCGuidance
                        TextBox4.Text = dA1_UserGuidance
                    ' Each branch reads only the members with its own prefix and never mixes
                    ' entries. Adding an entry therefore means adding a Case with its own four
                    ' members.
                    Case "dA2"
                        TextBox1.Text = dA2_Name
                        TextBox2.Text = dA2_Path
                        TextBox3.Text = dA2_OGCGuidance
                        TextBox4.Text = dA2_UserGuidance
                    Case "dA4"
                        TextBox1.Text = dA4_Name
                        TextBox2.Text = dA4_Path
                        TextBox3.Text = dA4_OGCGuidance
                        TextBox4.Text = dA4_UserGuidance
                    Case "dA6"
                        TextBox1.Text = dA6_Name
                        TextBox2.Text = dA6_Path
                        TextBox3.Text = dA6_OGCGuidance
                        TextBox4.Text = dA6_UserGuidance
                    Case "dA7"
                        TextBox1.Text = dA7_Name
                        TextBox2.Text = dA7_Path
                        TextBox3.Text = dA7_OGCGuidance
                        TextBox4.Text = dA7_UserGuidance
                    Case "dA8"
                        TextBox1.Text = dA8_Name
                        TextBox2.Text = dA8_Path
                        TextBox3.Text = dA8_OGCGuidance
                        TextBox4.Text = dA8_UserGuidance
                    Case "dA12"
                        TextBox1.Text = dA12_Name
                        TextBox2.Text = dA12_Path
                        TextBox3.Text = dA12_OGCGuidance
                        TextBox4.Text = dA12_UserGuidance
                    Case "dA14"
                        TextBox1.Text = dA14_Name
                        TextBox2.Text = dA14_Path
                        TextBox3.Text = dA14_OGCGuidance
                        TextBox4.Text = dA14_UserGuidance
                    Case "dA16"
                        TextBox1.Text = dA16_Name
                        TextBox2.Text = dA16_Path
                        TextBox3.Text = dA16_OGCGuidance
                        TextBox4.Text = dA16_UserGuidance
                    Case "dA18"
                        TextBox1.Text = dA18_Name
                        TextBox2.Text = dA18_Path
                        TextBox3.Text = dA18_OGCGuidance
                        TextBox4.Text = dA18_UserGuidance
                    Case "dA19"
                        TextBox1.Text = dA19_Name
                        TextBox2.Text = dA19_Path
                        TextBox3.Text = dA19_OGCGuidance
                        TextBox4.Text = dA19_UserGuidance
                    Case "dA20"
                        TextBox1.Text = dA20_Name
                        TextBox2.Text = dA20_Path
                        TextBox3.Text = dA20_OGCGuidance
                        TextBox4.Text = dA20_UserGuidance
                    Case "dA21"
                        TextBox1.Text = dA21_Name
                        TextBox2.Text = dA21_Path
                        TextBox3.Text = dA21_OGCGuidance
                        TextBox4.Text = dA21_UserGuidance
                    Case "dA22"
                        TextBox1.Text = dA22_Name
                        TextBox2.Text = dA22_Path
                        TextBox3.Text = dA22_OGCGuidance
                        TextBox4.Text = dA22_UserGuidance
                    Case "dA23"
                        TextBox1.Text = dA23_Name
                        TextBox2.Text = dA23_Path
                        TextBox3.Text = dA23_OGCGuidance
                        TextBox4.Text = dA23_UserGuidance
                    Case "dA24"
                        TextBox1.Text = dA24_Name
                        TextBox2.Text = dA24_Path
                        TextBox3.Text = dA24_OGCGuidance
                        TextBox4.Text = dA24_UserGuidance
                    Case "dA25"
                        TextBox1.Text = dA25_Name
                        TextBox2.Text = dA25_Path
                        TextBox3.Text = dA25_OGCGuidance
                        TextBox4.Text = dA25_UserGuidance
                    ' dAX1 and dAX2 follow the same four-field pattern as the numbered dA tags.
                    ' For example, clicking a node tagged "dAX2" puts dAX2_Name in TextBox1,
                    ' dAX2_Path in TextBox2 and the two dAX2 guidance members in TextBox3 and
                    ' TextBox4.
                    Case "dAX1"
                        TextBox1.Text = dAX1_Name
                        TextBox2.Text = dAX1_Path
                        TextBox3.Text = dAX1_OGCGuidance
                        TextBox4.Text = dAX1_UserGuidance
                    Case "dAX2"
                        TextBox1.Text = dAX2_Name
                        TextBox2.Text = dAX2_Path
                        TextBox3.Text = dAX2_OGCGuidance
                        TextBox4.Text = dAX2_UserGuidance
                    ' Path nodes have a name and a path but no guidance, so TextBox3 and TextBox4
                    ' show "n/a" in place of a value.
                    Case "path1"
                        TextBox1.Text = path1_Name
                        TextBox2.Text = path1_Path
                        TextBox3.Text = "n/a"
                        TextBox4.Text = "n/a"
                    Case "path2"
                        TextBox1.Text = path2_Name
                        TextBox2.Text = path2_Path
                        TextBox3.Text = "n/a"
                        TextBox4.Text = "n/a"
                    Case "path3"
                        TextBox1.Text = path3_Name
                        TextBox2.Text = path3_Path
                        TextBox3.Text = "n/a"
                        TextBox4.Text = "n/a"
                    ' Process tags have guidance but no path, so TextBox2 gets the literal "n/a"
                    ' instead of a stored member. This is the reverse of the path branches above,
                    ' where the two guidance boxes get "n/a". Tracing "Process3": TextBox1 =
                    ' Process3_Name, TextBox2 = "n/a", TextBox3 = Process3_OGCGuidance, TextBox4 =
                    ' Process3_UserGuidance.
                    Case "Process1"
                        TextBox1.Text = Process1_Name
                        ' "n/a" is written as ordinary text, not left empty. Anything that later
                        ' reads TextBox2 cannot tell it apart from a stored path whose value is
                        ' also "n/a".
                        TextBox2.Text = "n/a"
                        TextBox3.Text = Process1_OGCGuidance
                        TextBox4.Text = Process1_UserGuidance
                    Case "Process2"
                        TextBox1.Text = Process2_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = Process2_OGCGuidance
                        TextBox4.Text = Process2_UserGuidance
                    Case "Process3"
                        TextBox1.Text = Process3_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = Process3_OGCGuidance
                        TextBox4.Text = Process3_UserGuidance
                    Case "Process4"
                        TextBox1.Text = Process4_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = Process4_OGCGuidance
                        TextBox4.Text = Process4_UserGuidance
                    Case "Process5"
                        TextBox1.Text = Process5_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = Process5_OGCGuidance
                        TextBox4.Text = Process5_UserGuidance
                    Case "Process6"
                        TextBox1.Text = Process6_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = Process6_OGCGuidance
                        TextBox4.Text = Process6_UserGuidance
                    Case "Process7"
                        TextBox1.Text = Process7_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = Process7_OGCGuidance
                        TextBox4.Text = Process7_UserGuidance
                    ' Activity tags, activity1 through activity40, use the same layout as the
                    ' Process branches. TextBox2 gets "n/a", and the other three boxes get the
                    ' activity's own name and guidance members.
                    Case "activity1"
                        TextBox1.Text = activity1_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity1_OGCGuidance
                        TextBox4.Text = activity1_UserGuidance
                    Case "activity2"
                        TextBox1.Text = activity2_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity2_OGCGuidance
                        TextBox4.Text = activity2_UserGuidance
                    Case "activity3"
                        TextBox1.Text = activity3_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity3_OGCGuidance
                        TextBox4.Text = activity3_UserGuidance
                    Case "activity4"
                        TextBox1.Text = activity4_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity4_OGCGuidance
                        TextBox4.Text = activity4_UserGuidance
                    Case "activity5"
                        TextBox1.Text = activity5_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity5_OGCGuidance
                        TextBox4.Text = activity5_UserGuidance
                    Case "activity6"
                        TextBox1.Text = activity6_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity6_OGCGuidance
                        TextBox4.Text = activity6_UserGuidance
                    Case "activity7"
                        TextBox1.Text = activity7_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity7_OGCGuidance
                        TextBox4.Text = activity7_UserGuidance
                    Case "activity8"
                        TextBox1.Text = activity8_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity8_OGCGuidance
                        TextBox4.Text = activity8_UserGuidance
                    Case "activity9"
                        TextBox1.Text = activity9_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity9_OGCGuidance
                        TextBox4.Text = activity9_UserGuidance
                    ' Each tag is a separate Case value matched on the whole string. A node tagged
                    ' "activity10" therefore reaches this branch and not the activity1 branch,
                    ' even though the two texts begin the same way.
                    Case "activity10"
                        TextBox1.Text = activity10_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity10_OGCGuidance
                        TextBox4.Text = activity10_UserGuidance
                    Case "activity11"
                        TextBox1.Text = activity11_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity11_OGCGuidance
                        TextBox4.Text = activity11_UserGuidance
                    Case "activity12"
                        TextBox1.Text = activity12_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity12_OGCGuidance
                        TextBox4.Text = activity12_UserGuidance
                    Case "activity13"
                        TextBox1.Text = activity13_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity13_OGCGuidance
                        TextBox4.Text = activity13_UserGuidance
                    Case "activity14"
                        TextBox1.Text = activity14_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity14_OGCGuidance
                        TextBox4.Text = activity14_UserGuidance
                    Case "activity15"
                        TextBox1.Text = activity15_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity15_OGCGuidance
                        TextBox4.Text = activity15_UserGuidance
                    Case "activity16"
                        TextBox1.Text = activity16_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity16_OGCGuidance
                        TextBox4.Text = activity16_UserGuidance
                    Case "activity17"
                        TextBox1.Text = activity17_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity17_OGCGuidance
                        TextBox4.Text = activity17_UserGuidance
                    Case "activity18"
                        TextBox1.Text = activity18_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity18_OGCGuidance
                        TextBox4.Text = activity18_UserGuidance
                    Case "activity19"
                        TextBox1.Text = activity19_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity19_OGCGuidance
                        TextBox4.Text = activity19_UserGuidance
                    Case "activity20"
                        TextBox1.Text = activity20_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity20_OGCGuidance
                        TextBox4.Text = activity20_UserGuidance
                    Case "activity21"
                        TextBox1.Text = activity21_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity21_OGCGuidance
                        TextBox4.Text = activity21_UserGuidance
                    Case "activity22"
                        TextBox1.Text = activity22_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity22_OGCGuidance
                        TextBox4.Text = activity22_UserGuidance
                    Case "activity23"
                        TextBox1.Text = activity23_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity23_OGCGuidance
                        TextBox4.Text = activity23_UserGuidance
                    Case "activity24"
                        TextBox1.Text = activity24_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity24_OGCGuidance
                        TextBox4.Text = activity24_UserGuidance
                    Case "activity25"
                        TextBox1.Text = activity25_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity25_OGCGuidance
                        TextBox4.Text = activity25_UserGuidance
                    Case "activity26"
                        TextBox1.Text = activity26_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity26_OGCGuidance
                        TextBox4.Text = activity26_UserGuidance
                    Case "activity27"
                        TextBox1.Text = activity27_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity27_OGCGuidance
                        TextBox4.Text = activity27_UserGuidance
                    Case "activity28"
                        TextBox1.Text = activity28_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity28_OGCGuidance
                        TextBox4.Text = activity28_UserGuidance
                    Case "activity29"
                        TextBox1.Text = activity29_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity29_OGCGuidance
                        TextBox4.Text = activity29_UserGuidance
                    Case "activity30"
                        TextBox1.Text = activity30_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity30_OGCGuidance
                        TextBox4.Text = activity30_UserGuidance
                    Case "activity31"
                        TextBox1.Text = activity31_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity31_OGCGuidance
                        TextBox4.Text = activity31_UserGuidance
                    Case "activity32"
                        TextBox1.Text = activity32_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity32_OGCGuidance
                        TextBox4.Text = activity32_UserGuidance
                    Case "activity33"
                        TextBox1.Text = activity33_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity33_OGCGuidance
                        TextBox4.Text = activity33_UserGuidance
                    Case "activity34"
                        TextBox1.Text = activity34_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity34_OGCGuidance
                        TextBox4.Text = activity34_UserGuidance
                    Case "activity35"
                        TextBox1.Text = activity35_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity35_OGCGuidance
                        TextBox4.Text = activity35_UserGuidance
                    Case "activity36"
                        TextBox1.Text = activity36_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity36_OGCGuidance
                        TextBox4.Text = activity36_UserGuidance
                    Case "activity37"
                        TextBox1.Text = activity37_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity37_OGCGuidance
                        TextBox4.Text = activity37_UserGuidance
                    Case "activity38"
                        TextBox1.Text = activity38_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity38_OGCGuidance
                        TextBox4.Text = activity38_UserGuidance
                    Case "activity39"
                        TextBox1.Text = activity39_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity39_OGCGuidance
                        TextBox4.Text = activity39_UserGuidance
                    ' activity40 is the last listed activity tag. Any higher-numbered activity tag
                    ' matches no Case, and its values are not displayed.
                    Case "activity40"
                        TextBox1.Text = activity40_Name
                        TextBox2.Text = "n/a"
                        TextBox3.Text = activity40_OGCGuidance
                        TextBox4.Text = activity40_UserGuidance
                End Select
            Catch ex As Exception
                ' Shows the exception message, a blank line, then the text ". Stack: " followed by
                ' the stack trace. Once the box is closed, execution continues past End Try, so a
                ' failure while filling the boxes does not stop the save below. Boxes assigned
                ' before the failing line keep their new values, while those after it in the same
                ' branch are not updated.
                MsgBox(ex.Message & vbNewLine & vbNewLine & ". Stack: " & ex.StackTrace)
            End Try
        End If
        ' Runs on every click that passes the Tag conversion on the If line: for "X" nodes, for
        ' unmatched tags, after a full copy and after a caught exception. It comes after the copy
        ' step, so when it runs the boxes already hold whatever the clicked node's branch wrote
        ' into them.
        SaveSchema()
    End Sub
End Class
