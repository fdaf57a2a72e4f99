Imports System.Xml
Imports System.Resources
Imports System.ComponentModel

Partial Public Class frmSchema
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the activity, document and process branches of TreeView1 from xmlMySchemas.xml for
    ''' the schema picked in the combo box. It also fills the per-Id name, path, bookmark and
    ''' guidance fields. Setting the index to -1 in code also raises this event. SelectedItem is
    ''' then Nothing and its ToString throws, so the Catch shows a message box instead of loading
    ''' anything.
    ''' </summary>
    Private Sub cboSelectSchema_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSelectSchema.SelectedIndexChanged
        ' Everything below, the three clears included, runs inside one Try. If the designer tree
        ' lacks one of the branches, the throw comes before Connect.ProjectSchema is assigned. The
        ' shared schema name then still holds the earlier pick while the message box shows. Any
        ' throw after that assignment leaves the new name in place.
        Try

            ' Clearing the three category branches first keeps a second pick, or a re-pick of the
            ' same schema, from adding the entries again. This assumes the designer tree has a
            ' root at Nodes(0) with at least three children: 0 for activities, 1 for documents and
            ' 2 for processes. If any of them is missing, the index throws and the Catch below
            ' reports it. Only the tree is cleared. The per-Id fields keep whatever an earlier
            ' schema left in them until the new schema supplies the same Id.
            Me.TreeView1.Nodes(0).Nodes(0).Nodes.Clear()
            ' If Nodes(1) is missing, the line above has already emptied the activity branch when
            ' this throws. The tree then shows an empty activity list, while documents and
            ' processes keep the previous schema's entries.
            Me.TreeView1.Nodes(0).Nodes(1).Nodes.Clear()
            ' Nodes(2) is cleared last. Once all three clears succeed, every branch is empty
            ' before the file is read, so any entry shown afterwards comes from the current pick.
            ' Clear removes only the entries under a branch. The branch node itself keeps its
            ' designer caption and images.
            Me.TreeView1.Nodes(0).Nodes(2).Nodes.Clear()
            '###################################################################################

            'xmlMySchemas.xml laden und Anzeigen

            Connect.ProjectSchema = cboSelectSchema.SelectedItem.ToString

            ' Connect.ProjectSchema has already been switched to the new pick at this point. If
            ' the file load or any later step throws, it still names the new schema while the tree
            ' and the fields may hold only part of it.
            Dim schemasDoc As XmlDocument
            ' schemasRoot receives the node that the XPath "MySchemas" selects relative to the
            ' document node. That can only be the document element, so a MySchemas element nested
            ' deeper in the file also leaves it Nothing. XML names are case-sensitive, so a root
            ' spelled mySchemas does not match either.
            Dim schemasRoot As XmlNode

            ' A new XmlDocument is built on every selection and nothing is cached between calls,
            ' so each pick reads xmlMySchemas.xml from disk again. Edits saved to the file while
            ' the form is open show up the next time a schema is chosen, even the same one.
            ' refreshSchemaList reads the same file separately to fill the combo, so the two lists
            ' agree only if the file has not changed in between.
            schemasDoc = New XmlDocument()
            ' The file name is appended straight to strProjectTemplates with no separator added,
            ' so that value must already end with a path separator. Example: a folder value
            ' without its trailing separator yields a file name glued onto the folder name, and
            ' Load throws. A missing or malformed file also throws here. The tree is then left
            ' with its three branches empty.
            schemasDoc.Load(Connect.strProjectTemplates & "xmlMySchemas.xml")
            ' The root element must be named exactly MySchemas. With any other root,
            ' SelectSingleNode returns Nothing and the loop below throws on it.
            schemasRoot = schemasDoc.SelectSingleNode("MySchemas")

            ' Every child of MySchemas is taken as one schema and must be an element with a Name
            ' attribute. An XML comment or a child without Name has no usable attribute and
            ' throws, which stops the loading. The loop does not stop at the first match. If two
            ' schemas share a name, both are read, later values overwrite earlier fields and the
            ' tree holds the entries of both. If none matches, the branches stay empty.
            For Each node As XmlNode In schemasRoot.ChildNodes
                ' Name is read without a check, so a schema element lacking it throws rather than
                ' being skipped. The compare is against the combo text, so the combo items must be
                ' spelled exactly as the Name attributes in the file.
                If node.Attributes("Name").Value = Connect.ProjectSchema Then
                    ' SchemaName is assigned only inside the match, from the same text that was
                    ' compared, so after a successful pick it equals Connect.ProjectSchema. When
                    ' no schema matches, SchemaName and SchemaDescription keep the values of
                    ' whichever schema matched last. When names are duplicated, the second match
                    ' sets them again, so the last one in file order wins.
                    SchemaName = node.Attributes("Name").Value
                    ' Description is required on the matching schema. Its absence throws before
                    ' any entry of that schema is read.
                    SchemaDescription = node.Attributes("Description").Value
                    ' Entries are handled in file order. An entry that throws part-way through,
                    ' for a missing attribute, ends the whole load. Entries added before it stay
                    ' in the tree, and the buttons below are not enabled.
                    For Each SubNode As XmlNode In node.ChildNodes

                        ' Name and Id are required on every entry, even on kinds that never reach
                        ' the tree. A node is made for each entry before its kind is known and is
                        ' simply discarded when no branch takes it.
                        Dim newNode As New TreeNode(SubNode.Attributes("Name").Value)

                        ' The node carries the Id from the file, not the display name. Two entries
                        ' may show the same text and still differ by their Tag.
                        newNode.Tag = SubNode.Attributes("Id").Value

                        ' Only the Ids listed below are recognised, and matching is by the exact
                        ' Id text. An entry whose Id is not listed (for example dA3, dA5, path4,
                        ' Process8 or activity41) falls through with no Case Else. Its tree node
                        ' is built but never added, and no field is set, so it drops out of the
                        ' screen without any message.
                        Select Case SubNode.Attributes("Id").Value

                            ' Document entries require all five attributes: Name, Path, BookMark,
                            ' OGCGuidance and UserGuidance. They go under the document branch,
                            ' Nodes(1), with image 2 and selected image 1. Those numbers are
                            ' positions in the tree's image list and must change with it.
                            Case "dA1"
                                ' The five reads run one after another and each assigns at once.
                                ' Example: this entry has Name, Path and BookMark but no
                                ' OGCGuidance. When the read throws, dA1_Name, dA1_Path and
                                ' dA1_BookMark already hold the new values, while dA1_OGCGuidance
                                ' and dA1_UserGuidance still hold the previous schema's text. The
                                ' node itself is never added, because the Add comes last.
                                dA1_Name = SubNode.Attributes("Name").Value
                                ' The Path text is stored exactly as the parser returns it.
                                ' Nothing in this method checks that it points to an existing file
                                ' or folder.
                                dA1_Path = SubNode.Attributes("Path").Value
                                ' BookMark is read without a fallback. A document entry that omits
                                ' it throws before its guidance attributes are read.
                                dA1_BookMark = SubNode.Attributes("BookMark").Value
                                dA1_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA1_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                ' ImageIndex 2 marks document entries, while process entries use 0
                                ' and activity entries use 3. All three kinds share selected image
                                ' 1, so a selected node looks the same whichever branch it sits
                                ' in.
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                ' Add appends to the document branch, so documents appear in file
                                ' order unless the TreeView sorts its nodes. Example: a schema
                                ' that lists dA4 before dA1 shows dA4's name above dA1's. The
                                ' order of the Cases here plays no part.
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            ' A schema may list the same Id twice. Example: with two dA2 entries
                            ' named First and then Second, dA2_Name ends up holding Second. Both
                            ' names still appear as document nodes, each tagged dA2, while only
                            ' one set of dA2 fields exists to describe them.
                            Case "dA2"
                                dA2_Name = SubNode.Attributes("Name").Value
                                dA2_Path = SubNode.Attributes("Path").Value
                                dA2_BookMark = SubNode.Attributes("BookMark").Value
                                dA2_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA2_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            ' Every document Case repeats the same steps and differs only in its
                            ' Id text and the fields it writes. A new document Id needs a Case
                            ' like this one and its own five fields. Without that Case, the entry
                            ' is built into a node and then dropped.
                            Case "dA4"
                                dA4_Name = SubNode.Attributes("Name").Value
                                dA4_Path = SubNode.Attributes("Path").Value
                                dA4_BookMark = SubNode.Attributes("BookMark").Value
                                dA4_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA4_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            ' dA6 is recognised while dA5 is not, so the accepted Ids have gaps.
                            ' The code gives the number in an Id no meaning; only the whole string
                            ' is compared.
                            Case "dA6"
                                dA6_Name = SubNode.Attributes("Name").Value
                                dA6_Path = SubNode.Attributes("Path").Value
                                dA6_BookMark = SubNode.Attributes("BookMark").Value
                                dA6_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA6_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            ' Guidance values are stored as plain strings and nothing here parses
                            ' them. Any text is kept as XmlAttribute.Value returns it, with XML
                            ' entities already decoded by the parser.
                            Case "dA7"
                                dA7_Name = SubNode.Attributes("Name").Value
                                dA7_Path = SubNode.Attributes("Path").Value
                                dA7_BookMark = SubNode.Attributes("BookMark").Value
                                dA7_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA7_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            ' The order of steps is fields, then images, then Add. That order
                            ' keeps a node out of the tree unless all five reads succeeded. Moving
                            ' the Add earlier would show nodes whose guidance fields failed to
                            ' load.
                            Case "dA8"
                                dA8_Name = SubNode.Attributes("Name").Value
                                dA8_Path = SubNode.Attributes("Path").Value
                                dA8_BookMark = SubNode.Attributes("BookMark").Value
                                dA8_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA8_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            ' Matching compares the whole Id string, so dA12 does not fall into
                            ' the dA1 Case even though it starts with the same three characters.
                            ' Example: an entry with Id dA12 lands here and fills the dA12 fields,
                            ' and dA1_Name is left as it was.
                            Case "dA12"
                                dA12_Name = SubNode.Attributes("Name").Value
                                dA12_Path = SubNode.Attributes("Path").Value
                                dA12_BookMark = SubNode.Attributes("BookMark").Value
                                dA12_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA12_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            ' dA14_Name reads the Name attribute a second time. It equals the text
                            ' already given to newNode when that node was built, so the node
                            ' caption and this field agree for every entry that gets this far.
                            Case "dA14"
                                dA14_Name = SubNode.Attributes("Name").Value
                                dA14_Path = SubNode.Attributes("Path").Value
                                dA14_BookMark = SubNode.Attributes("BookMark").Value
                                dA14_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA14_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            Case "dA16"
                                dA16_Name = SubNode.Attributes("Name").Value
                                dA16_Path = SubNode.Attributes("Path").Value
                                dA16_BookMark = SubNode.Attributes("BookMark").Value
                                dA16_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA16_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)

                            ' A schema need not include every recognised Id. A schema without dA18
                            ' leaves the dA18 fields holding whatever an earlier schema stored
                            ' there, while the tree simply shows no dA18 node.
                            Case "dA18"
                                dA18_Name = SubNode.Attributes("Name").Value
                                dA18_Path = SubNode.Attributes("Path").Value
                                dA18_BookMark = SubNode.Attributes("BookMark").Value
                                dA18_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA18_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)

                            ' The order of the Cases has no effect on the result. Select Case runs
                            ' the one Case whose text equals the Id, and each Id appears in only
                            ' one Case.
                            Case "dA19"
                                dA19_Name = SubNode.Attributes("Name").Value
                                dA19_Path = SubNode.Attributes("Path").Value
                                dA19_BookMark = SubNode.Attributes("BookMark").Value
                                dA19_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA19_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)

                            Case "dA20"
                                dA20_Name = SubNode.Attributes("Name").Value
                                dA20_Path = SubNode.Attributes("Path").Value
                                dA20_BookMark = SubNode.Attributes("BookMark").Value
                                dA20_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA20_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)

                            Case "dA21"
                                dA21_Name = SubNode.Attributes("Name").Value
                                dA21_Path = SubNode.Attributes("Path").Value
                                dA21_BookMark = SubNode.Attributes("BookMark").Value
                                dA21_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA21_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)

                            Case "dA22"
                                dA22_Name = SubNode.Attributes("Name").Value
                                dA22_Path = SubNode.Attributes("Path").Value
                                dA22_BookMark = SubNode.Attributes("BookMark").Value
                                dA22_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA22_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            Case "dA23"
                                dA23_Name = SubNode.Attributes("Name").Value
                                dA23_Path = SubNode.Attributes("Path").Value
                                dA23_BookMark = SubNode.Attributes("BookMark").Value
                                dA23_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA23_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)

                            ' Caption and Tag come from different attributes. Editing an entry's
                            ' Name in the file changes what the tree shows and what dA24_Name
                            ' holds, while the Tag stays dA24, the value that selects this Case.
                            Case "dA24"
                                dA24_Name = SubNode.Attributes("Name").Value
                                dA24_Path = SubNode.Attributes("Path").Value
                                dA24_BookMark = SubNode.Attributes("BookMark").Value
                                dA24_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA24_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            Case "dA25"
                                dA25_Name = SubNode.Attributes("Name").Value
                                dA25_Path = SubNode.Attributes("Path").Value
                                dA25_BookMark = SubNode.Attributes("BookMark").Value
                                dA25_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dA25_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            ' dAX1 and dAX2 follow the same five-attribute rule as the numbered
                            ' documents. They go to the same document branch with the same images,
                            ' and nothing in this method treats them differently.
                            Case "dAX1"
                                dAX1_Name = SubNode.Attributes("Name").Value
                                dAX1_Path = SubNode.Attributes("Path").Value
                                dAX1_BookMark = SubNode.Attributes("BookMark").Value
                                dAX1_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dAX1_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)
                            ' This is the last document Case. An entry with an Id such as dAX3
                            ' matches no Case and falls through.
                            Case "dAX2"
                                dAX2_Name = SubNode.Attributes("Name").Value
                                dAX2_Path = SubNode.Attributes("Path").Value
                                dAX2_BookMark = SubNode.Attributes("BookMark").Value
                                dAX2_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                dAX2_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 2
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(1).Nodes.Add(newNode)

                            ' The path entries read only Name, Path and BookMark, so they need no
                            ' guidance attributes. Their tree nodes are the designer's fixed
                            ' nodes tagged path1 to path3, so no node is added here.
                            Case "path1"
                                ' The path Cases never touch the TreeView, so the newNode built
                                ' above is thrown away here. The entry still needs Name and Id,
                                ' because both are read to build that node before the Select runs.
                                path1_Name = SubNode.Attributes("Name").Value
                                ' Only Name, Path and BookMark are taken here. Guidance attributes
                                ' on a path entry, if present, are ignored rather than rejected.
                                path1_Path = SubNode.Attributes("Path").Value
                                ' BookMark is required on path entries too. If it is missing, the
                                ' read throws after path1_Name and path1_Path have already been
                                ' overwritten.
                                path1_BookMark = SubNode.Attributes("BookMark").Value
                            Case "path2"
                                path2_Name = SubNode.Attributes("Name").Value
                                path2_Path = SubNode.Attributes("Path").Value
                                path2_BookMark = SubNode.Attributes("BookMark").Value
                            ' Nothing in this method writes path3_Name into the tree. A path
                            ' renamed in the file therefore changes only the field, not any
                            ' caption.
                            Case "path3"
                                path3_Name = SubNode.Attributes("Name").Value
                                path3_Path = SubNode.Attributes("Path").Value
                                path3_BookMark = SubNode.Attributes("BookMark").Value

                            ' Process entries need Name, OGCGuidance and UserGuidance, but no Path
                            ' or BookMark. They go under the process branch, Nodes(2), with image
                            ' 0 and selected image 1.
                            Case "Process1"
                                ' Process entries read three attributes, and a Path or BookMark on
                                ' them is ignored. So changing only an entry's Id to move it
                                ' between kinds works in one direction and fails in the other. A
                                ' document entry relabelled Process1 loads, but a process entry
                                ' relabelled dA1 throws because it has no Path.
                                Process1_Name = SubNode.Attributes("Name").Value
                                Process1_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                Process1_UserGuidance = SubNode.Attributes("UserGuidance").Value

                                ' ImageIndex 0 sets processes apart from documents (2) and
                                ' activities (3). Apart from the branch they sit in, these numbers
                                ' are the only thing that tells the kinds apart on screen.
                                newNode.ImageIndex = 0
                                newNode.SelectedImageIndex = 1
                                ' Process nodes are appended to Nodes(2) in file order, like the
                                ' documents. The number in the Process Id does not decide their
                                ' position.
                                TreeView1.Nodes(0).Nodes(2).Nodes.Add(newNode)
                            Case "Process2"
                                Process2_Name = SubNode.Attributes("Name").Value
                                Process2_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                Process2_UserGuidance = SubNode.Attributes("UserGuidance").Value

                                newNode.ImageIndex = 0
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(2).Nodes.Add(newNode)
                            Case "Process3"
                                Process3_Name = SubNode.Attributes("Name").Value
                                Process3_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                Process3_UserGuidance = SubNode.Attributes("UserGuidance").Value

                                newNode.ImageIndex = 0
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(2).Nodes.Add(newNode)
                            Case "Process4"
                                Process4_Name = SubNode.Attributes("Name").Value
                                Process4_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                Process4_UserGuidance = SubNode.Attributes("UserGuidance").Value

                                newNode.ImageIndex = 0
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(2).Nodes.Add(newNode)
                            ' Processes, documents and activities may be mixed in any order in the
                            ' file. Each entry goes to its own branch, so within a branch the
                            ' order still follows the file, even when entries of other kinds sit
                            ' between them.
                            Case "Process5"
                                Process5_Name = SubNode.Attributes("Name").Value
                                Process5_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                Process5_UserGuidance = SubNode.Attributes("UserGuidance").Value

                                newNode.ImageIndex = 0
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(2).Nodes.Add(newNode)
                            Case "Process6"
                                Process6_Name = SubNode.Attributes("Name").Value
                                Process6_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                Process6_UserGuidance = SubNode.Attributes("UserGuidance").Value

                                newNode.ImageIndex = 0
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(2).Nodes.Add(newNode)
                            Case "Process7"
                                Process7_Name = SubNode.Attributes("Name").Value
                                Process7_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                Process7_UserGuidance = SubNode.Attributes("UserGuidance").Value

                                newNode.ImageIndex = 0
                                newNode.SelectedImageIndex = 1
                                ' After this Add, the process branch holds one node for each
                                ' recognised process entry read so far, duplicates included.
                                TreeView1.Nodes(0).Nodes(2).Nodes.Add(newNode)
                            ' Activity entries need Name, OGCGuidance and UserGuidance, but no
                            ' Path or BookMark. They go under the activity branch, Nodes(0), with
                            ' image 3 and selected image 1. Ids run from activity1 to activity40.
                            ' A forty-first activity in the file is dropped by the Select.
                            Case "activity1"
                                ' Activity entries follow the process pattern: Name, OGCGuidance
                                ' and UserGuidance, with no Path or BookMark. If UserGuidance is
                                ' missing, activity1_Name and activity1_OGCGuidance have already
                                ' been replaced when the read throws.
                                activity1_Name = SubNode.Attributes("Name").Value
                                activity1_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity1_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                ' Image 3 is used only by activity nodes in this method.
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                ' Nodes(0).Nodes(0) is the activity branch under the root. It is
                                ' not Nodes(0) itself, which is the root whose caption is set
                                ' after the loop. Adding to the wrong level would place activities
                                ' beside the branches instead of inside one.
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity2"
                                activity2_Name = SubNode.Attributes("Name").Value
                                activity2_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity2_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity3"
                                activity3_Name = SubNode.Attributes("Name").Value
                                activity3_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity3_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity4"
                                activity4_Name = SubNode.Attributes("Name").Value
                                activity4_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity4_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity5"
                                activity5_Name = SubNode.Attributes("Name").Value
                                activity5_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity5_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity6"
                                activity6_Name = SubNode.Attributes("Name").Value
                                activity6_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity6_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity7"
                                activity7_Name = SubNode.Attributes("Name").Value
                                activity7_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity7_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity8"
                                activity8_Name = SubNode.Attributes("Name").Value
                                activity8_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity8_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity9"
                                activity9_Name = SubNode.Attributes("Name").Value
                                activity9_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity9_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            ' The position of an activity in the tree depends on file order, not
                            ' on its number. Example: if activity10 is the first activity in the
                            ' file, it shows first, above activity1.
                            Case "activity10"
                                activity10_Name = SubNode.Attributes("Name").Value
                                activity10_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity10_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity11"
                                activity11_Name = SubNode.Attributes("Name").Value
                                activity11_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity11_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity12"
                                activity12_Name = SubNode.Attributes("Name").Value
                                activity12_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity12_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity13"
                                activity13_Name = SubNode.Attributes("Name").Value
                                activity13_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity13_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity14"
                                activity14_Name = SubNode.Attributes("Name").Value
                                activity14_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity14_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity15"
                                activity15_Name = SubNode.Attributes("Name").Value
                                activity15_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity15_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity16"
                                activity16_Name = SubNode.Attributes("Name").Value
                                activity16_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity16_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity17"
                                activity17_Name = SubNode.Attributes("Name").Value
                                activity17_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity17_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            ' The same display name may appear under both activities and
                            ' documents. Each is a separate TreeNode with its own Tag, and loading
                            ' one does not change the fields of the other.
                            Case "activity18"
                                activity18_Name = SubNode.Attributes("Name").Value
                                activity18_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity18_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity19"
                                activity19_Name = SubNode.Attributes("Name").Value
                                activity19_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity19_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity20"
                                activity20_Name = SubNode.Attributes("Name").Value
                                activity20_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity20_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity21"
                                activity21_Name = SubNode.Attributes("Name").Value
                                activity21_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity21_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity22"
                                activity22_Name = SubNode.Attributes("Name").Value
                                activity22_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity22_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity23"
                                activity23_Name = SubNode.Attributes("Name").Value
                                activity23_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity23_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity24"
                                activity24_Name = SubNode.Attributes("Name").Value
                                activity24_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity24_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity25"
                                activity25_Name = SubNode.Attributes("Name").Value
                                activity25_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity25_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)

                            ' Nothing limits how many entries a schema holds. Duplicate Ids can
                            ' still produce more than forty activity nodes, each repeat adding one
                            ' more node while overwriting the same three fields.
                            Case "activity26"
                                activity26_Name = SubNode.Attributes("Name").Value
                                activity26_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity26_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)

                            Case "activity27"
                                activity27_Name = SubNode.Attributes("Name").Value
                                activity27_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity27_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity28"
                                activity28_Name = SubNode.Attributes("Name").Value
                                activity28_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity28_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity29"
                                activity29_Name = SubNode.Attributes("Name").Value
                                activity29_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity29_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity30"
                                activity30_Name = SubNode.Attributes("Name").Value
                                activity30_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity30_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity31"
                                activity31_Name = SubNode.Attributes("Name").Value
                                activity31_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity31_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity32"
                                activity32_Name = SubNode.Attributes("Name").Value
                                activity32_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity32_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity33"
                                activity33_Name = SubNode.Attributes("Name").Value
                                activity33_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity33_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity34"
                                activity34_Name = SubNode.Attributes("Name").Value
                                activity34_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity34_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity35"
                                activity35_Name = SubNode.Attributes("Name").Value
                                activity35_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity35_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity36"
                                activity36_Name = SubNode.Attributes("Name").Value
                                activity36_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity36_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity37"
                                activity37_Name = SubNode.Attributes("Name").Value
                                activity37_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity37_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity38"
                                activity38_Name = SubNode.Attributes("Name").Value
                                activity38_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity38_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            Case "activity39"
                                activity39_Name = SubNode.Attributes("Name").Value
                                activity39_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity39_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                            ' activity40 is the highest activity Id handled. The activity Cases
                            ' run from 1 to 40 without a gap, unlike the document Ids.
                            Case "activity40"
                                activity40_Name = SubNode.Attributes("Name").Value
                                activity40_OGCGuidance = SubNode.Attributes("OGCGuidance").Value
                                activity40_UserGuidance = SubNode.Attributes("UserGuidance").Value
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 1
                                ' After the last Case the Select ends without a Case Else, so the
                                ' loop moves on to the next entry and leaves no trace of an
                                ' unmatched one. The node counts of the branches show how many
                                ' entries actually loaded.
                                TreeView1.Nodes(0).Nodes(0).Nodes.Add(newNode)
                        End Select
                    Next
                    ' The root caption is set inside the matching branch, so it changes only when
                    ' a schema matched. When no name matches, the root keeps its earlier caption,
                    ' possibly the previous schema's name, over empty branches.
                    TreeView1.Nodes(0).Text = "Aktuelles Schema - " & Connect.ProjectSchema.ToString
                End If
            Next

            ' Only the root is expanded. Each category branch keeps its own expanded or collapsed
            ' state from before.
            TreeView1.Nodes(0).Expand()


            '###################################################################################

            Me.TreeView1.Enabled = True                           'Aktive

            ' Save and delete are enabled only when the whole load ran without an exception. This
            ' still happens when no schema in the file matched the pick and the tree is empty.
            ' After a failure, the buttons keep whatever state they had.
            Me.btnSaveAs.Enabled = True
            ' btnDelete is enabled right after btnSaveAs, and nothing between them can throw, so
            ' both buttons are switched on together. Neither is switched off when a load fails.
            ' Once an earlier pick has loaded, both buttons stay enabled even after a later pick
            ' fails.
            Me.btnDelete.Enabled = True

        Catch ex As Exception
            ' The stack trace is shown along with the message. Nothing is rolled back, so the
            ' screen keeps any entries already added and any fields already set.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
End Class
