' Copies the edit text boxes into the fields of whichever tree node is selected, then saves and
' locks the editor. The selected node's Tag string picks a case. Each case writes TextBox1 into a
' *_Name field and echoes it onto the node's caption, and some cases also take TextBox2, TextBox3
' or TextBox4. SaveSchema is called right after, once those shared fields hold the new values.
' Errors while reading the selection are shown in a message box rather than thrown, and the save
' and disabling steps run whether or not the selection was handled.
Imports IxvaDex.CodeModule
Imports IxvaDex.IOModule

Imports Microsoft.Office.Interop

Partial Public Class frmSchema
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the Apply button. The Tag is compared as text against the exact strings listed
    ''' below. A tag with no case, such as "dA3" or "path4", assigns nothing and leaves the node
    ''' caption unchanged, yet still reaches SaveSchema and the disabling steps. Example: a node
    ''' tagged "path2" with TextBox1 = "Inputs" sets path2_Name to "Inputs", renames the node
    ''' "Inputs" and sets path2_Path from TextBox2.
    ''' </summary>
    Private Sub Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply.Click

        ' The Try covers only the dispatch. If SelectedNode is Nothing, or its Tag is Nothing, the
        ' ToString call below throws a NullReferenceException, which the Catch reports. Control
        ' then continues past End Try, so the save and disable steps still run with no field
        ' changed.
        Try

            ' Whatever the text boxes show when Apply is clicked is stored for the selected node.
            ' The method does not check that the boxes were filled from that node, so stale text
            ' from another node would be written as-is.
            Select Case TreeView1.SelectedNode.Tag.ToString

                ' The dA cases take all four boxes: TextBox1 is the name, TextBox2 the path,
                ' TextBox3 the OGC guidance and TextBox4 the user guidance. These and the dAX
                ' cases are the only ones that read TextBox3.
                Case "dA1"
                    dA1_Name = TextBox1.Text
                    ' The name field is set first and the caption copied from it, so after this
                    ' branch the tree label and stored name match. An empty TextBox1 gives an
                    ' empty name and a blank node caption, since nothing here rejects empty input.
                    TreeView1.SelectedNode.Text = dA1_Name
                    dA1_Path = TextBox2.Text
                    dA1_OGCGuidance = TextBox3.Text
                    dA1_UserGuidance = TextBox4.Text
                Case "dA2"
                    dA2_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA2_Name
                    dA2_Path = TextBox2.Text
                    dA2_OGCGuidance = TextBox3.Text
                    dA2_UserGuidance = TextBox4.Text
                Case "dA4"
                    dA4_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA4_Name
                    dA4_Path = TextBox2.Text
                    dA4_OGCGuidance = TextBox3.Text
                    dA4_UserGuidance = TextBox4.Text
                Case "dA6"
                    dA6_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA6_Name
                    dA6_Path = TextBox2.Text
                    dA6_OGCGuidance = TextBox3.Text
                    dA6_UserGuidance = TextBox4.Text
                Case "dA7"
                    dA7_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA7_Name
                    dA7_Path = TextBox2.Text
                    dA7_OGCGuidance = TextBox3.Text
                    dA7_UserGuidance = TextBox4.Text
                Case "dA8"
                    dA8_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA8_Name
                    dA8_Path = TextBox2.Text
                    dA8_OGCGuidance = TextBox3.Text
                    dA8_UserGuidance = TextBox4.Text
                Case "dA12"
                    dA12_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA12_Name
                    dA12_Path = TextBox2.Text
                    dA12_OGCGuidance = TextBox3.Text
                    dA12_UserGuidance = TextBox4.Text
                Case "dA14"
                    dA14_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA14_Name
                    dA14_Path = TextBox2.Text
                    dA14_OGCGuidance = TextBox3.Text
                    dA14_UserGuidance = TextBox4.Text
                Case "dA16"
                    dA16_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA16_Name
                    dA16_Path = TextBox2.Text
                    dA16_OGCGuidance = TextBox3.Text
                    dA16_UserGuidance = TextBox4.Text
                Case "dA18"
                    dA18_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA18_Name
                    dA18_Path = TextBox2.Text
                    dA18_OGCGuidance = TextBox3.Text
                    dA18_UserGuidance = TextBox4.Text
                Case "dA19"
                    dA19_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA19_Name
                    dA19_Path = TextBox2.Text
                    dA19_OGCGuidance = TextBox3.Text
                    dA19_UserGuidance = TextBox4.Text
                Case "dA20"
                    dA20_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA20_Name
                    dA20_Path = TextBox2.Text
                    dA20_OGCGuidance = TextBox3.Text
                    dA20_UserGuidance = TextBox4.Text
                Case "dA21"
                    dA21_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA21_Name
                    dA21_Path = TextBox2.Text
                    dA21_OGCGuidance = TextBox3.Text
                    dA21_UserGuidance = TextBox4.Text
                Case "dA22"
                    dA22_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA22_Name
                    dA22_Path = TextBox2.Text
                    dA22_OGCGuidance = TextBox3.Text
                    dA22_UserGuidance = TextBox4.Text
                Case "dA23"
                    dA23_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA23_Name
                    dA23_Path = TextBox2.Text
                    dA23_OGCGuidance = TextBox3.Text
                    dA23_UserGuidance = TextBox4.Text
                Case "dA24"
                    dA24_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA24_Name
                    dA24_Path = TextBox2.Text
                    dA24_OGCGuidance = TextBox3.Text
                    dA24_UserGuidance = TextBox4.Text
                Case "dA25"
                    dA25_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dA25_Name
                    dA25_Path = TextBox2.Text
                    dA25_OGCGuidance = TextBox3.Text
                    dA25_UserGuidance = TextBox4.Text
                ' The dAX tags follow the same four-box pattern as the numbered dA tags, under
                ' their own field names.
                Case "dAX1"
                    dAX1_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dAX1_Name
                    dAX1_Path = TextBox2.Text
                    dAX1_OGCGuidance = TextBox3.Text
                    dAX1_UserGuidance = TextBox4.Text
                Case "dAX2"
                    dAX2_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = dAX2_Name
                    dAX2_Path = TextBox2.Text
                    dAX2_OGCGuidance = TextBox3.Text
                    dAX2_UserGuidance = TextBox4.Text

                ' Path nodes store only a name and TextBox2's path. TextBox3 and TextBox4 are
                ' ignored here, so text left in them is not saved for these nodes.
                Case "path1"
                    path1_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = path1_Name
                    path1_Path = TextBox2.Text
                Case "path2"
                    path2_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = path2_Name
                    path2_Path = TextBox2.Text
                Case "path3"
                    path3_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = path3_Name
                    path3_Path = TextBox2.Text

                ' Process nodes store a name from TextBox1 and user guidance from TextBox4, and do
                ' not read TextBox2 or TextBox3. The Process tags stop at 7, so a "Process8" tag
                ' would fall through unhandled.
                Case "Process1"
                    Process1_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = Process1_Name
                    ' TextBox4 is read for user guidance here just as in the dA cases, so the same
                    ' box serves guidance for several node kinds.
                    Process1_UserGuidance = TextBox4.Text
                Case "Process2"
                    Process2_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = Process2_Name
                    Process2_UserGuidance = TextBox4.Text
                Case "Process3"
                    Process3_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = Process3_Name
                    Process3_UserGuidance = TextBox4.Text
                Case "Process4"
                    Process4_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = Process4_Name
                    Process4_UserGuidance = TextBox4.Text
                Case "Process5"
                    Process5_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = Process5_Name
                    Process5_UserGuidance = TextBox4.Text
                Case "Process6"
                    Process6_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = Process6_Name
                    Process6_UserGuidance = TextBox4.Text
                Case "Process7"
                    Process7_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = Process7_Name
                    Process7_UserGuidance = TextBox4.Text

                ' Activity cases use the same two fields as Process cases: name plus TextBox4
                ' guidance. To add another, copy one of these three-line blocks and change every
                ' number in it. A mismatch would write one activity's text into another's fields
                ' while still renaming the selected node.
                Case "activity1"
                    activity1_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity1_Name
                    activity1_UserGuidance = TextBox4.Text
                Case "activity2"
                    activity2_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity2_Name
                    activity2_UserGuidance = TextBox4.Text
                Case "activity3"
                    activity3_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity3_Name
                    activity3_UserGuidance = TextBox4.Text
                Case "activity4"
                    activity4_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity4_Name
                    activity4_UserGuidance = TextBox4.Text
                Case "activity5"
                    activity5_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity5_Name
                    activity5_UserGuidance = TextBox4.Text
                Case "activity6"
                    activity6_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity6_Name
                    activity6_UserGuidance = TextBox4.Text
                Case "activity7"
                    activity7_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity7_Name
                    activity7_UserGuidance = TextBox4.Text
                Case "activity8"
                    activity8_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity8_Name
                    activity8_UserGuidance = TextBox4.Text
                Case "activity9"
                    activity9_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity9_Name
                    activity9_UserGuidance = TextBox4.Text
                Case "activity10"
                    activity10_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity10_Name
                    activity10_UserGuidance = TextBox4.Text
                Case "activity11"
                    activity11_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity11_Name
                    activity11_UserGuidance = TextBox4.Text
                Case "activity12"
                    activity12_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity12_Name
                    activity12_UserGuidance = TextBox4.Text
                Case "activity13"
                    activity13_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity13_Name
                    activity13_UserGuidance = TextBox4.Text
                Case "activity14"
                    activity14_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity14_Name
                    activity14_UserGuidance = TextBox4.Text
                Case "activity15"
                    activity15_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity15_Name
                    activity15_UserGuidance = TextBox4.Text
                Case "activity16"
                    activity16_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity16_Name
                    activity16_UserGuidance = TextBox4.Text
                Case "activity17"
                    activity17_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity17_Name
                    activity17_UserGuidance = TextBox4.Text
                Case "activity18"
                    activity18_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity18_Name
                    activity18_UserGuidance = TextBox4.Text
                Case "activity19"
                    activity19_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity19_Name
                    activity19_UserGuidance = TextBox4.Text
                Case "activity20"
                    activity20_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity20_Name
                    activity20_UserGuidance = TextBox4.Text

                ' activity21 to activity30 repeat the identical pattern; only the number in the
                ' tag and field names differs.
                Case "activity21"
                    activity21_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity21_Name
                    activity21_UserGuidance = TextBox4.Text
                Case "activity22"
                    activity22_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity22_Name
                    activity22_UserGuidance = TextBox4.Text
                Case "activity23"
                    activity23_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity23_Name
                    activity23_UserGuidance = TextBox4.Text
                Case "activity24"
                    activity24_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity24_Name
                    activity24_UserGuidance = TextBox4.Text
                Case "activity25"
                    activity25_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity25_Name
                    activity25_UserGuidance = TextBox4.Text
                Case "activity26"
                    activity26_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity26_Name
                    activity26_UserGuidance = TextBox4.Text
                Case "activity27"
                    activity27_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity27_Name
                    activity27_UserGuidance = TextBox4.Text
                Case "activity28"
                    activity28_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity28_Name
                    activity28_UserGuidance = TextBox4.Text
                Case "activity29"
                    activity29_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity29_Name
                    activity29_UserGuidance = TextBox4.Text
                Case "activity30"
                    activity30_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity30_Name
                    activity30_UserGuidance = TextBox4.Text

                ' activity31 to activity40 continue the same pattern. Each branch writes only its
                ' own pair of fields, so editing one activity never alters another.
                Case "activity31"
                    activity31_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity31_Name
                    activity31_UserGuidance = TextBox4.Text
                Case "activity32"
                    activity32_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity32_Name
                    activity32_UserGuidance = TextBox4.Text
                Case "activity33"
                    activity33_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity33_Name
                    activity33_UserGuidance = TextBox4.Text
                Case "activity34"
                    activity34_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity34_Name
                    activity34_UserGuidance = TextBox4.Text
                Case "activity35"
                    activity35_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity35_Name
                    activity35_UserGuidance = TextBox4.Text
                Case "activity36"
                    activity36_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity36_Name
                    activity36_UserGuidance = TextBox4.Text
                Case "activity37"
                    activity37_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity37_Name
                    activity37_UserGuidance = TextBox4.Text
                Case "activity38"
                    activity38_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity38_Name
                    activity38_UserGuidance = TextBox4.Text
                Case "activity39"
                    activity39_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity39_Name
                    activity39_UserGuidance = TextBox4.Text
                ' activity40 is the last handled tag; any higher-numbered activity tag matches no
                ' case and leaves every field unchanged.
                Case "activity40"
                    activity40_Name = TextBox1.Text
                    TreeView1.SelectedNode.Text = activity40_Name
                    activity40_UserGuidance = TextBox4.Text

            End Select

        Catch ex As Exception
            ' Reports the message and stack trace instead of rethrowing. The text is the message,
            ' two line breaks, then ". Stack: " before the trace. Assignments made before the
            ' exception are kept, as nothing here rolls them back.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try

        ' Called outside the Try, so it runs on every click, including after an error and when no
        ' case matched. An exception thrown from here is not caught by this method.
        SaveSchema()
        ' Called only after all field assignments and the save have finished, so the boxes' text
        ' has already been read before anything is done to them.
        DisableTextBoxes()
        ' The Apply button is left disabled when the handler returns. Nothing in this method
        ' enables it again, so a further click depends on other code turning it back on.
        Apply.Enabled = False


    End Sub

End Class
