' Writes the values currently held for one schema back into the shared schema template file.
' SaveSchema loads xmlMySchemas.xml from the strProjectTemplates folder and finds every schema
' element whose Name attribute equals SchemaName. For each child of such an element, it uses the
' child's Id attribute to pick a set of values and overwrites that child's attributes with them.
' The values come from members named after each Id, such as dA1_Name or activity7_UserGuidance, so
' those members must be filled before the call. The document is saved over the same file only
' after the whole walk succeeds; a failure after loading is reported in a message box and leaves
' the file as it was.
Imports Extensibility
Imports System.Xml
Imports IxvaDex.Connect
Partial Public Class frmSchema
    Inherits Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; SchemaName chooses the schema and the per-Id members
    ''' supply the text, so both must be set before it is called. The file is re-read from disk on
    ''' each call, so schema elements that do not match are written back exactly as they were
    ''' loaded. In the matching schema, only the attributes named in the Case for each child are
    ''' overwritten; other attributes and children with unhandled Ids keep their file values.
    ''' </summary>
    Private Sub SaveSchema()
        ' A fresh document is built on every call, so no parsed state is carried from one save to
        ' the next and nothing here depends on an earlier load.
        Dim xmlTemplDoc As New XmlDocument
        ' The path is built by plain concatenation, so strProjectTemplates has to end with a
        ' directory separator. For example, a folder value ending in Templates\ gives
        ' Templates\xmlMySchemas.xml, while the same value without the trailing backslash names a
        ' file called TemplatesxmlMySchemas.xml. Load sits before the Try, so a missing file or
        ' malformed XML throws out of SaveSchema to its caller instead of reaching the message box
        ' below.
        xmlTemplDoc.Load(strProjectTemplates + "xmlMySchemas.xml")
        ' The root element must be named MySchemas exactly. If it is absent, SelectSingleNode
        ' returns Nothing and the first use of schemasRoot inside the Try throws. The error is then
        ' shown and nothing is written.
        Dim schemasRoot As XmlNode = xmlTemplDoc.SelectSingleNode("MySchemas")
        ' Everything that edits or writes the document is inside this block, so an exception
        ' anywhere in the walk skips Save and the partly edited copy in memory is simply dropped.
        ' The file on disk therefore never receives a half-edited tree from this method.
        Try
            'Go through each node in templates and find node name that match the name of a template in SchemaList()
            For Each childNode As XmlNode In schemasRoot.ChildNodes
                ' Every direct child of the root is compared, not just the first match, so if two
                ' schema elements share the same Name both are rewritten with identical values. If
                ' none matches, nothing is changed, but the file is still saved with its loaded
                ' content. A child without a Name attribute makes Attributes("Name") return
                ' Nothing, and the Value access then throws. A comment node among the children
                ' throws the same way, because XmlNode.Attributes is Nothing for non-element
                ' nodes. Either case aborts the save.
                If SchemaName = childNode.Attributes("Name").Value Then
                    ' The inner loop walks the matching schema's direct children only; deeper
                    ' descendants are never visited, so an element with an Id nested one level
                    ' further down keeps its old attributes.
                    For Each subchildNode As XmlNode In childNode.ChildNodes
                        ' The Id attribute selects which set of values is written. Every child
                        ' must carry Id, even one that no Case handles, because the lookup happens
                        ' before the Select is evaluated; a child without it throws and cancels
                        ' the whole save. An Id that matches no Case, such as dA3 or activity41,
                        ' falls through, because there is no Case Else, and that element is left
                        ' as loaded.
                        Select Case subchildNode.Attributes("Id").Value
                            ' Each dA entry writes four attributes, Name, Path, OGCGuidance and
                            ' UserGuidance, from the four members with the same prefix. For
                            ' example, a child with Id dA4 gets Name from dA4_Name, Path from
                            ' dA4_Path, and its two guidance attributes from dA4_OGCGuidance and
                            ' dA4_UserGuidance. All four attributes must already exist on the
                            ' element: indexing a missing attribute gives Nothing and assigning
                            ' its Value throws, so these Cases can only update attributes, never
                            ' add them.
                            Case "dA1"
                                ' Values are assigned in the order Name, Path, OGCGuidance,
                                ' UserGuidance. If the element lacks a later attribute, for
                                ' example OGCGuidance, the first two assignments have already
                                ' changed the in-memory node when the exception is thrown. This
                                ' does not reach the file, because Save is then skipped.
                                subchildNode.Attributes("Name").Value = dA1_Name
                                subchildNode.Attributes("Path").Value = dA1_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA1_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA1_UserGuidance
                            Case "dA2"
                                subchildNode.Attributes("Name").Value = dA2_Name
                                subchildNode.Attributes("Path").Value = dA2_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA2_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA2_UserGuidance
                            Case "dA4"
                                subchildNode.Attributes("Name").Value = dA4_Name
                                subchildNode.Attributes("Path").Value = dA4_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA4_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA4_UserGuidance
                            Case "dA6"
                                subchildNode.Attributes("Name").Value = dA6_Name
                                subchildNode.Attributes("Path").Value = dA6_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA6_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA6_UserGuidance
                            Case "dA7"
                                subchildNode.Attributes("Name").Value = dA7_Name
                                subchildNode.Attributes("Path").Value = dA7_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA7_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA7_UserGuidance
                            Case "dA8"
                                subchildNode.Attributes("Name").Value = dA8_Name
                                subchildNode.Attributes("Path").Value = dA8_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA8_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA8_UserGuidance
                            ' The dA Ids handled here do not form a continuous run: after dA8 the
                            ' next is dA12, and dA3, dA5, dA9, dA10, dA11, dA13, dA15 and dA17
                            ' have no Case. Elements carrying those Ids are not updated by this
                            ' method.
                            Case "dA12"
                                subchildNode.Attributes("Name").Value = dA12_Name
                                subchildNode.Attributes("Path").Value = dA12_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA12_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA12_UserGuidance
                            Case "dA14"
                                subchildNode.Attributes("Name").Value = dA14_Name
                                subchildNode.Attributes("Path").Value = dA14_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA14_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA14_UserGuidance
                            Case "dA16"
                                subchildNode.Attributes("Name").Value = dA16_Name
                                subchildNode.Attributes("Path").Value = dA16_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA16_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA16_UserGuidance
                            Case "dA18"
                                subchildNode.Attributes("Name").Value = dA18_Name
                                subchildNode.Attributes("Path").Value = dA18_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA18_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA18_UserGuidance
                            Case "dA19"
                                subchildNode.Attributes("Name").Value = dA19_Name
                                subchildNode.Attributes("Path").Value = dA19_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA19_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA19_UserGuidance
                            Case "dA20"
                                subchildNode.Attributes("Name").Value = dA20_Name
                                subchildNode.Attributes("Path").Value = dA20_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA20_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA20_UserGuidance
                            Case "dA21"
                                subchildNode.Attributes("Name").Value = dA21_Name
                                subchildNode.Attributes("Path").Value = dA21_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA21_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA21_UserGuidance
                            Case "dA22"
                                subchildNode.Attributes("Name").Value = dA22_Name
                                subchildNode.Attributes("Path").Value = dA22_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA22_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA22_UserGuidance
                            Case "dA23"
                                subchildNode.Attributes("Name").Value = dA23_Name
                                subchildNode.Attributes("Path").Value = dA23_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA23_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA23_UserGuidance
                            Case "dA24"
                                subchildNode.Attributes("Name").Value = dA24_Name
                                subchildNode.Attributes("Path").Value = dA24_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA24_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA24_UserGuidance
                            Case "dA25"
                                subchildNode.Attributes("Name").Value = dA25_Name
                                subchildNode.Attributes("Path").Value = dA25_Path
                                subchildNode.Attributes("OGCGuidance").Value = dA25_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dA25_UserGuidance
                            ' dAX1 and dAX2 follow the same four-attribute pattern as the dA
                            ' entries, drawing from members prefixed dAX1_ and dAX2_, and carry
                            ' the same need for all four attributes to be present.
                            Case "dAX1"
                                subchildNode.Attributes("Name").Value = dAX1_Name
                                subchildNode.Attributes("Path").Value = dAX1_Path
                                subchildNode.Attributes("OGCGuidance").Value = dAX1_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dAX1_UserGuidance
                            Case "dAX2"
                                subchildNode.Attributes("Name").Value = dAX2_Name
                                subchildNode.Attributes("Path").Value = dAX2_Path
                                subchildNode.Attributes("OGCGuidance").Value = dAX2_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = dAX2_UserGuidance
                            ' The path entries write only Name and Path, so elements with Ids
                            ' path1 to path3 need just those two attributes, and any guidance
                            ' attributes they carry are left unchanged. For example, Id path2
                            ' takes path2_Name and path2_Path and nothing else.
                            Case "path1"
                                subchildNode.Attributes("Name").Value = path1_Name
                                subchildNode.Attributes("Path").Value = path1_Path
                            Case "path2"
                                subchildNode.Attributes("Name").Value = path2_Name
                                subchildNode.Attributes("Path").Value = path2_Path
                            Case "path3"
                                subchildNode.Attributes("Name").Value = path3_Name
                                subchildNode.Attributes("Path").Value = path3_Path
                            ' The Process entries write Name, OGCGuidance and UserGuidance but no
                            ' Path, so a Process element needs no Path attribute, and one that has
                            ' it keeps its loaded value. Process1 through Process7 each read their
                            ' own three members.
                            Case "Process1"
                                ' XmlAttribute.Value accepts any string, and the document escapes
                                ' markup characters such as < and & in attribute values when it is
                                ' saved. Guidance text containing those characters is therefore
                                ' written as valid XML and reads back unchanged.
                                subchildNode.Attributes("Name").Value = Process1_Name
                                subchildNode.Attributes("OGCGuidance").Value = Process1_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = Process1_UserGuidance
                            Case "Process2"
                                subchildNode.Attributes("Name").Value = Process2_Name
                                subchildNode.Attributes("OGCGuidance").Value = Process2_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = Process2_UserGuidance
                            Case "Process3"
                                subchildNode.Attributes("Name").Value = Process3_Name
                                subchildNode.Attributes("OGCGuidance").Value = Process3_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = Process3_UserGuidance
                            Case "Process4"
                                subchildNode.Attributes("Name").Value = Process4_Name
                                subchildNode.Attributes("OGCGuidance").Value = Process4_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = Process4_UserGuidance
                            Case "Process5"
                                subchildNode.Attributes("Name").Value = Process5_Name
                                subchildNode.Attributes("OGCGuidance").Value = Process5_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = Process5_UserGuidance
                            Case "Process6"
                                subchildNode.Attributes("Name").Value = Process6_Name
                                subchildNode.Attributes("OGCGuidance").Value = Process6_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = Process6_UserGuidance
                            Case "Process7"
                                subchildNode.Attributes("Name").Value = Process7_Name
                                subchildNode.Attributes("OGCGuidance").Value = Process7_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = Process7_UserGuidance
                            ' The activity entries use the same three-attribute pattern as the
                            ' Process entries, for Ids activity1 through activity40; activity
                            ' numbers above 40 have no Case and are skipped.
                            Case "activity1"
                                subchildNode.Attributes("Name").Value = activity1_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity1_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity1_UserGuidance
                            Case "activity2"
                                subchildNode.Attributes("Name").Value = activity2_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity2_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity2_UserGuidance
                            Case "activity3"
                                subchildNode.Attributes("Name").Value = activity3_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity3_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity3_UserGuidance
                            Case "activity4"
                                subchildNode.Attributes("Name").Value = activity4_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity4_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity4_UserGuidance
                            Case "activity5"
                                subchildNode.Attributes("Name").Value = activity5_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity5_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity5_UserGuidance
                            Case "activity6"
                                subchildNode.Attributes("Name").Value = activity6_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity6_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity6_UserGuidance
                            Case "activity7"
                                subchildNode.Attributes("Name").Value = activity7_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity7_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity7_UserGuidance
                            Case "activity8"
                                subchildNode.Attributes("Name").Value = activity8_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity8_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity8_UserGuidance
                            Case "activity9"
                                subchildNode.Attributes("Name").Value = activity9_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity9_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity9_UserGuidance
                            Case "activity10"
                                subchildNode.Attributes("Name").Value = activity10_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity10_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity10_UserGuidance
                            Case "activity11"
                                subchildNode.Attributes("Name").Value = activity11_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity11_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity11_UserGuidance
                            Case "activity12"
                                subchildNode.Attributes("Name").Value = activity12_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity12_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity12_UserGuidance
                            Case "activity13"
                                subchildNode.Attributes("Name").Value = activity13_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity13_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity13_UserGuidance
                            Case "activity14"
                                subchildNode.Attributes("Name").Value = activity14_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity14_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity14_UserGuidance
                            Case "activity15"
                                subchildNode.Attributes("Name").Value = activity15_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity15_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity15_UserGuidance
                            Case "activity16"
                                subchildNode.Attributes("Name").Value = activity16_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity16_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity16_UserGuidance
                            Case "activity17"
                                subchildNode.Attributes("Name").Value = activity17_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity17_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity17_UserGuidance
                            Case "activity18"
                                subchildNode.Attributes("Name").Value = activity18_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity18_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity18_UserGuidance
                            Case "activity19"
                                subchildNode.Attributes("Name").Value = activity19_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity19_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity19_UserGuidance
                            Case "activity20"
                                subchildNode.Attributes("Name").Value = activity20_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity20_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity20_UserGuidance
                            Case "activity21"
                                subchildNode.Attributes("Name").Value = activity21_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity21_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity21_UserGuidance
                            Case "activity22"
                                subchildNode.Attributes("Name").Value = activity22_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity22_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity22_UserGuidance
                            Case "activity23"
                                subchildNode.Attributes("Name").Value = activity23_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity23_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity23_UserGuidance
                            Case "activity24"
                                subchildNode.Attributes("Name").Value = activity24_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity24_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity24_UserGuidance
                            Case "activity25"
                                subchildNode.Attributes("Name").Value = activity25_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity25_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity25_UserGuidance
                            Case "activity26"
                                subchildNode.Attributes("Name").Value = activity26_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity26_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity26_UserGuidance
                            Case "activity27"
                                subchildNode.Attributes("Name").Value = activity27_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity27_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity27_UserGuidance
                            Case "activity28"
                                subchildNode.Attributes("Name").Value = activity28_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity28_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity28_UserGuidance
                            Case "activity29"
                                subchildNode.Attributes("Name").Value = activity29_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity29_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity29_UserGuidance
                            Case "activity30"
                                subchildNode.Attributes("Name").Value = activity30_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity30_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity30_UserGuidance
                            Case "activity31"
                                subchildNode.Attributes("Name").Value = activity31_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity31_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity31_UserGuidance
                            Case "activity32"
                                subchildNode.Attributes("Name").Value = activity32_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity32_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity32_UserGuidance
                            Case "activity33"
                                subchildNode.Attributes("Name").Value = activity33_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity33_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity33_UserGuidance
                            Case "activity34"
                                subchildNode.Attributes("Name").Value = activity34_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity34_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity34_UserGuidance
                            Case "activity35"
                                subchildNode.Attributes("Name").Value = activity35_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity35_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity35_UserGuidance
                            Case "activity36"
                                subchildNode.Attributes("Name").Value = activity36_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity36_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity36_UserGuidance
                            Case "activity37"
                                subchildNode.Attributes("Name").Value = activity37_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity37_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity37_UserGuidance
                            Case "activity38"
                                subchildNode.Attributes("Name").Value = activity38_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity38_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity38_UserGuidance
                            Case "activity39"
                                subchildNode.Attributes("Name").Value = activity39_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity39_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity39_UserGuidance
                            ' This is the last Case. When the Select ends, the loop moves to the
                            ' next child of the matching schema, and after every schema element
                            ' under the root has been checked, control reaches Save.
                            Case "activity40"
                                subchildNode.Attributes("Name").Value = activity40_Name
                                subchildNode.Attributes("OGCGuidance").Value = activity40_OGCGuidance
                                subchildNode.Attributes("UserGuidance").Value = activity40_UserGuidance
                        End Select
                    Next
                End If
            Next
            ' Save writes the whole document back to the path it was loaded from, replacing the
            ' previous file. It is reached only when every node visited above was processed
            ' without an exception, including when no schema matched. A failure here, such as a
            ' read-only or locked file, is caught below like the others.
            xmlTemplDoc.Save(strProjectTemplates + "xmlMySchemas.xml")
        Catch ex As Exception
            ' The catch shows the error text and stack trace in a message box and then returns
            ' normally, so the caller gets no exception and cannot tell from SaveSchema itself
            ' whether the save happened. The text is the message, a blank line, then a line
            ' starting with a period and the word Stack, followed by the trace.
            MsgBox(ex.Message & vbNewLine & vbNewLine & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
End Class
