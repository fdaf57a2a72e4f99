' Prepares one sub-map of a new project and links it both ways. The caller's topic gets a marker
' and a relative link to the sub-map file, and the sub-map's central topic gets a marker, a link
' back to the project cockpit and a project label. Every topic of the sub-map is then visited.
' Attributes in one namespace select which documents or linked maps to attach, which activity,
' guidance, folder or new-document markers to add, and which marker matches the topic's Type.
' linkMaps reads shared values from Connect (save location, prefix, application object) and
' module-level values whose names follow DocIds and activity numbers. Steps run in a fixed order:
' caller's topic, open, central topic, topic loop, save, close.
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports Mindjet.MindManager.Interop

Partial Module NewProject

    ''' <summary>
    ''' Fills in the sub-map file named by LinkedMap and connects it to mTopic, a topic in the
    ''' calling map. Nothing is returned and every effect is a change to the two maps. The sub-map
    ''' is expected in the "Project Framework" folder under the project folder, named as prefix, " -
    ''' " and LinkedMap. mTopic is used only before the loop; from the loop on, the same name holds
    ''' each topic of the sub-map in turn. Errors inside the Try block are shown to the user and not
    ''' passed on, so callers cannot tell whether the sub-map was prepared.
    ''' </summary>
    Public Sub linkMaps(ByVal LinkedMap As String, ByVal mTopic As Topic)
        ' Project root folder, used for the sub-map path and for every FolderURL below. Example:
        ' ProjectSaveLocation "D:\Projekte" and ProjectPrefixName "P1" give "D:\Projekte\P1".
        ' ProjectSaveLocation is expected without a trailing backslash, or the result holds a
        ' doubled one. This line runs before Try, so an exception raised here reaches the caller
        ' and not the message box.
        Dim ProjectLocation = Connect.ProjectSaveLocation + "\" + Connect.ProjectPrefixName
        Try
            Dim tType As String
            Connect.add_cs_ActivityURL(mTopic)     'Add Cross Reference task to original map topic under which the linkedmap sub map is created
            ' The link is relative and starts at the "Project Framework" folder. If it names a
            ' different file than the one opened below, the caller's topic will point to a map
            ' other than the one prepared here.
            mTopic.CreateHyperlink("\Project Framework\" + Connect.ProjectPrefixName + " - " + LinkedMap)  'Add Hyper link from the Link Activity to linked map in sub folder
            ' Write permission is asserted for exactly the sub-map file. The full path here, the
            ' path opened below and the relative link above must name the same file. Example:
            ' ProjectSaveLocation "D:\Projekte", ProjectPrefixName "P1" and LinkedMap "Plan" give
            ' "D:\Projekte\P1\Project Framework\P1 - Plan".
            Dim writePermission = New System.Security.Permissions.FileIOPermission(Security.Permissions.FileIOPermissionAccess.Write, ProjectLocation + "\Project Framework\" + Connect.ProjectPrefixName + " - " + LinkedMap)
            ' The assertion holds for this method's stack frame until RevertAll at the end or until
            ' the method returns.
            writePermission.Assert()

            ' LinkedMap is used as the file name exactly as given, so it must include any
            ' extension the file has. Only the cockpit name in BuildFramework adds ".mmap" itself.
            Dim LinkedMapDoc = Connect.o_MM.Documents.Open(ProjectLocation + "\Project Framework\" + Connect.ProjectPrefixName + " - " + LinkedMap)  'Get Linked map as a document object
            ' The central topic is the sub-map's top-level topic. Everything added to it on the
            ' next three lines is what a user sees first on opening the sub-map from the caller's
            ' link.
            Dim LMTopic = LinkedMapDoc.centraltopic
            ' The same activity marker added to the caller's topic at the start now goes on the
            ' sub-map's central topic, so both ends of the two-way link carry it.
            Connect.add_cs_ActivityURL(LMTopic)
            ' The ".." prefix steps up one folder from the sub-map's folder. Example: for prefix
            ' "P1" and the sub-map in "D:\Projekte\P1\Project Framework", the link leads to
            ' "D:\Projekte\P1\P1 - Cockpit des Projekts.mmap". The cockpit name here must match
            ' the file actually written for the cockpit, or this link leads nowhere.
            LMTopic.CreateHyperlink("..\" + Connect.ProjectPrefixName + " - Cockpit des Projekts.mmap")    'Add Hyper link from Link Activity in linked map to main cockpit
            ' The label text joins "Projekt: " and the prefix, e.g. "Projekt: P1", so the sub-map
            ' shows which project it belongs to.
            LMTopic.TextLabels.AddTextLabel("Projekt: " + Connect.ProjectPrefixName, True)  'Add Text label to central topic of map with project name
            ' mTopic is the parameter, reused here as the loop variable. Because it is ByVal, the
            ' caller's own variable is untouched, but the caller's topic can no longer be reached
            ' through mTopic inside or after the loop. Any further work on the caller's topic must
            ' come before this line. The loop changes topics but adds or removes none itself.
            For Each mTopic In LinkedMapDoc.Range(MmRange.mmRangeAllTopics)  'Get all subtopics from the linked map
                ' tType is declared outside the loop, so without this reset a topic lacking the
                ' namespace would keep the Type of the topic before it and receive that topic's
                ' marker. The text "null" is the marker for "no Type". A topic whose Type
                ' attribute is literally "null" is treated the same way at the check after the id
                ' selects.
                tType = "null"
                ' Only topics carrying this namespace take part in the DocId and TopicId selects.
                ' All others skip straight to the Type check, which does nothing for them because
                ' tType stays "null", and then to the label clearing at the end of the loop body.
                If mTopic.HasAttributesNamespace("http://www.brimevia.co.uk") = True Then

                    ' strTopicID holds the TopicId text, which is compared with string ids such as
                    ' "_a1t1" below.
                    Dim strTopicID As String = mTopic.Attributes("http://www.brimevia.co.uk").GetAttributeValue("TopicId")
                    ' DocId drives the first select: a "dA" value attaches documents, and "LM1" or
                    ' "LM2" attaches linked maps.
                    Dim strDocumentID As String = mTopic.Attributes("http://www.brimevia.co.uk").GetAttributeValue("DocId")
                    ' FolderId is used twice. It is passed to AttachDocuments in the DocId cases,
                    ' and it forms the last folder in FolderURL for the suffixed TopicId cases. A
                    ' topic that matches in both selects uses the same folder for both.
                    Dim strFolderID As String = mTopic.Attributes("http://www.brimevia.co.uk").GetAttributeValue("FolderId")
                    ' This topic's own LinkedMap attribute, not the method's LinkedMap parameter.
                    ' It is read for every topic but used only by the "LM1" and "LM2" cases.
                    Dim strThisLinkedMap As String = mTopic.Attributes("http://www.brimevia.co.uk").GetAttributeValue("LinkedMap")
                    ' tType is checked after both id selects.
                    tType = mTopic.Attributes("http://www.brimevia.co.uk").GetAttributeValue("Type")

                    ' Build Project frame work 
                    Select Case strDocumentID
                        ' Each "dA" case has the same shape. It passes the two module-level values
                        ' named after the DocId (plain and with "bm") to AttachDocuments together
                        ' with the project root and FolderId. Then it checks the value with the
                        ' "ug" suffix. Adding a DocId means adding a case here and the three
                        ' matching module-level values.
                        Case "dA1"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA1, dA1bm)
                            ' "*" in a "ug" value means no user guidance: the topic then gets
                            ' neither the guidance marker nor a UserURL. Any other text is written
                            ' unchanged as the UserURL.
                            If dA1ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                ' UserURL is written under a different namespace from the one read
                                ' above, so code that later reads the guidance link must query
                                ' this namespace. The marker is added first and the attribute set
                                ' after it, in every guidance branch.
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA1ug)
                            End If
                        ' DocIds are not consecutive. The listed ones are dA1, dA2, dA4, dA6 to
                        ' dA8, dA12, dA14, dA16 and dA18 to dA25. A DocId such as "dA3" or "dA5"
                        ' falls to Case Else, and the topic gets no documents and no guidance from
                        ' this select.
                        Case "dA2"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA2, dA2bm)
                            If dA2ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA2ug)
                            End If
                        Case "dA4"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA4, dA4bm)
                            If dA4ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA4ug)
                            End If
                        Case "dA6"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA6, dA6bm)
                            If dA6ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA6ug)
                            End If
                        Case "dA7"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA7, dA7bm)
                            If dA7ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA7ug)
                            End If
                        Case "dA8"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA8, dA8bm)
                            If dA8ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA8ug)
                            End If
                        Case "dA12"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA12, dA12bm)
                            If dA12ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA12ug)
                            End If
                        Case "dA14"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA14, dA14bm)
                            If dA14ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA14ug)
                            End If
                        Case "dA16"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA16, dA16bm)
                            If dA16ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA16ug)
                            End If
                        ' From dA18 to dA25 every number is present, so each of these DocIds has
                        ' its own plain, "bm" and "ug" values.
                        Case "dA18"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA18, dA18bm)
                            If dA18ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA18ug)
                            End If
                        Case "dA19"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA19, dA19bm)
                            If dA19ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA19ug)
                            End If
                        Case "dA20"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA20, dA20bm)
                            If dA20ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA20ug)
                            End If
                        Case "dA21"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA21, dA21bm)
                            If dA21ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA21ug)
                            End If
                        Case "dA22"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA22, dA22bm)
                            If dA22ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA22ug)
                            End If
                        Case "dA23"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA23, dA23bm)
                            If dA23ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA23ug)
                            End If
                        Case "dA24"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA24, dA24bm)
                            If dA24ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA24ug)
                            End If
                        Case "dA25"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dA25, dA25bm)
                            If dA25ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dA25ug)
                            End If
                        ' The "dAX" ids are a separate series with their own values, handled in
                        ' exactly the same way as the numbered "dA" cases.
                        Case "dAX1"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dAX1, dAX1bm)
                            If dAX1ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dAX1ug)
                            End If
                        Case "dAX2"
                            AttachDocuments(mTopic, ProjectLocation, strFolderID, dAX2, dAX2bm)
                            If dAX2ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", dAX2ug)
                            End If
                        ' LM1 and LM2 ignore FolderId and the project root. They pass only this
                        ' topic and its LinkedMap attribute to two different attach methods, and
                        ' no guidance step follows them.
                        Case "LM1"
                            AttachMaps(mTopic, strThisLinkedMap)
                        Case "LM2"
                            AttachMapsNav(mTopic, strThisLinkedMap)
                        ' Any other DocId, including one that is not listed, leaves the topic
                        ' unchanged here. The TopicId select below still runs for it.
                        Case Else
                    End Select
                    ' This select is independent of the DocId one, so one topic can receive both,
                    ' e.g. documents from "dA1" and an activity marker from "_a1t1". Only exact,
                    ' whole-text TopicIds match.
                    Select Case strTopicID
                        ' Each plain id _aXtY (no suffix) adds the activity marker
                        ' unconditionally, then guidance from one numbered "activity" value.
                        ' Numbers run on across groups: _a1 has t1 to t6 (1 to 6), _a2 t1 to t5 (7
                        ' to 11), _a3 t1 to t8 (12 to 19), _a4 t1 to t8 (20 to 27), _a5 t1 to t3
                        ' (28 to 30), _a6 t1 to t5 (31 to 35), _a7 t1 to t5 (36 to 40). Example:
                        ' _a3t2 is 12 + 1 = 13, so activity13ug.
                        Case "_a1t1"
                            Connect.add_cs_ActivityURL(mTopic)
                            ' As with the DocId cases, "*" suppresses guidance. The activity
                            ' marker above is added either way, so a topic with a plain id carries
                            ' that marker even when it has no guidance.
                            If activity1ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity1ug)
                            End If
                        Case "_a1t2"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity2ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity2ug)
                            End If
                        Case "_a1t3"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity3ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity3ug)
                            End If
                        Case "_a1t4"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity4ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity4ug)
                            End If
                        Case "_a1t5"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity5ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity5ug)
                            End If
                        Case "_a1t6"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity6ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity6ug)
                            End If
                        ' _a1 ends at t6, so _a2t1 continues at 7 rather than restarting at 1.
                        ' Inserting a new id in an earlier group would shift every later number.
                        Case "_a2t1"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity7ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity7ug)
                            End If
                        Case "_a2t2"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity8ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity8ug)
                            End If
                        Case "_a2t3"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity9ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity9ug)
                            End If
                        Case "_a2t4"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity10ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity10ug)
                            End If
                        Case "_a2t5"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity11ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity11ug)
                            End If
                        ' _a3 starts at 12 because _a2 ends at t5, number 11. _a3 is the largest
                        ' group beside _a4, with eight ids.
                        Case "_a3t1"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity12ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity12ug)
                            End If
                        Case "_a3t2"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity13ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity13ug)
                            End If
                        Case "_a3t3"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity14ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity14ug)
                            End If
                        Case "_a3t4"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity15ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity15ug)
                            End If
                        Case "_a3t5"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity16ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity16ug)
                            End If
                        Case "_a3t6"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity17ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity17ug)
                            End If
                        Case "_a3t7"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity18ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity18ug)
                            End If
                        Case "_a3t8"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity19ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity19ug)
                            End If
                        ' _a4t1 takes number 20, one after _a3t8 at 19. _a4 also runs to t8,
                        ' ending at 27.
                        Case "_a4t1"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity20ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity20ug)
                            End If
                        Case "_a4t2"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity21ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity21ug)
                            End If
                        Case "_a4t3"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity22ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity22ug)
                            End If
                        Case "_a4t4"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity23ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity23ug)
                            End If
                        Case "_a4t5"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity24ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity24ug)
                            End If
                        Case "_a4t6"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity25ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity25ug)
                            End If
                        Case "_a4t7"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity26ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity26ug)
                            End If
                        Case "_a4t8"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity27ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity27ug)
                            End If
                        ' _a5 has only t1 to t3, numbers 28 to 30, so a plain _a5t4 falls to Case
                        ' Else.
                        Case "_a5t1"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity28ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity28ug)
                            End If
                        Case "_a5t2"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity29ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity29ug)
                            End If
                        Case "_a5t3"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity30ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity30ug)
                            End If
                        ' _a6t1 is number 31 and _a6 runs to t5, number 35.
                        Case "_a6t1"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity31ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity31ug)
                            End If
                        Case "_a6t2"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity32ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity32ug)
                            End If
                        Case "_a6t3"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity33ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity33ug)
                            End If
                        Case "_a6t4"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity34ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity34ug)
                            End If
                        Case "_a6t5"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity35ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity35ug)
                            End If
                        ' _a7t1 is number 36, one after _a6t5.
                        Case "_a7t1"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity36ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity36ug)
                            End If
                        Case "_a7t2"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity37ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity37ug)
                            End If
                        Case "_a7t3"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity38ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity38ug)
                            End If
                        Case "_a7t4"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity39ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity39ug)
                            End If
                        ' _a7t5 is the last plain id, number 40. A plain id outside the listed
                        ' ranges, e.g. _a7t6 or any _a8 id, gets no activity marker and no
                        ' guidance.
                        Case "_a7t5"
                            Connect.add_cs_ActivityURL(mTopic)
                            If activity40ug <> "*" Then
                                Connect.add_cs_UserGuidance(mTopic)
                                mTopic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity40ug)
                            End If
                        ' Ids with a "-n" suffix fall into two groups. Those down to _a7t3-7 get a
                        ' folder link and those from _a2t4-11 get a new-document marker. Matching is on
                        ' the whole text, so an unlisted id such as _a4t8-1 matches neither
                        ' _a4t8-11 nor _a4t8-12. Every folder case writes FolderURL first and then
                        ' adds the marker. FolderURL always ends with a backslash: ProjectLocation
                        ' "D:\Projekte\P1" and FolderId "Plan" give
                        ' "D:\Projekte\P1\Projektdokumente\Plan\".
                        Case "_a1t6-4"
                            ' Example: root "D:\Projekte\P1" with FolderId "Plan" gives
                            ' "D:\Projekte\P1\Projektdokumente\Plan\". Suffixed ids get neither
                            ' the activity marker nor guidance, only FolderURL and the folder
                            ' marker.
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            ' The folder marker is added after FolderURL is set, so the attribute
                            ' exists when the marker is on the topic. The same two lines repeat
                            ' unchanged in each folder case.
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t1-3"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t1-5"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t3-6"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t3-14"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t1-1"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t2-1"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t2-7"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t3-2"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t3-5"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t4-1"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t4-21"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t5-7"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t6-3"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t7-5"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t8-5"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t8-12"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t1-7"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t2-1"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t2-2"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t2-4"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t4-8"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t5-2"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        ' The folder cases are not in numeric order. No id text appears twice in
                        ' this select, so the order of the cases does not change which branch
                        ' runs, and a new id can be added anywhere in the folder group.
                        Case "_a2t3-3"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t3-4"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t3-7"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t3-11"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t4-4"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t4-5"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t4-6"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t5-5"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t5-8"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t2-3"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t4-4"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t5-1"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t5-9"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t7-6"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t7-13"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t8-4"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t8-11"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t2-2"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t1-3"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t2-11"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a5t1-2"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a5t1-6"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a5t2-1"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a5t3-1"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a5t3-4"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t1-2"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t1-14"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t2-8"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t3-4"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t3-6"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t8-6"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t8-13"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a5t3-3"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t1-8"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t1-9"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a5t5-5"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t3-12"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a2t5-9"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        ' _a3t6-17 is the only suffixed _a3 id with a folder link. Other suffixed
                        ' _a3 ids fall to Case Else unless listed below.
                        Case "_a3t6-17"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t3-1"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a4t4-23"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a5t2-6"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a5t3-6"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t4-11"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t4-12"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t5-3"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        Case "_a6t5-11"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        ' Last folder case. From the next case on, the suffixed ids only add the
                        ' new-document marker and write no FolderURL.
                        Case "_a7t3-7"
                            mTopic.Attributes("http://www.brimevia.co.uk").SetAttributeValue("FolderURL", ProjectLocation + "\" + "Projektdokumente" + "\" + strFolderID + "\")
                            Connect.add_cs_FolderURL(mTopic)
                        ' New-document cases set no attribute: the marker is the only change.
                        ' Their ids differ from every folder id, e.g. _a4t6-1 and _a4t6-2 here
                        ' versus _a4t6-3 above, so a topic gets a folder link or a new-document
                        ' marker, not both.
                        Case "_a2t4-11"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a3t5-12"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a4t1-13"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a4t5-12"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a4t6-1"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a4t6-2"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a4t6-10"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a4t7-9"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a5t1-4"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a5t1-7"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a5t2-4"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a5t2-8"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a5t2-10"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a5t2-11"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a6t5-9"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a7t2-8"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a7t4-9"
                            Connect.add_cs_NewDoc(mTopic)
                        ' _a4t4-17 and _a6t5-10 come after the _a7 ids but still match only their
                        ' exact text, so their position has no effect.
                        Case "_a4t4-17"
                            Connect.add_cs_NewDoc(mTopic)
                        Case "_a6t5-10"
                            Connect.add_cs_NewDoc(mTopic)

                        ' Any TopicId not listed, including a suffixed id that differs by one
                        ' digit, leaves the topic without activity, folder or new-document markers
                        ' from this select.
                        Case Else
                    End Select
                End If
                ' This check runs for every topic in the map, with or without the namespace. tType
                ' is "null" unless the Type attribute was read above for this topic. The Type
                ' marker is added on top of anything the two id selects added.
                If tType <> "null" Then
                    ' Each Type text maps to one marker method. Matching uses the whole text, so
                    ' the attribute must match a case exactly, e.g. "Next Activity" with its
                    ' space.
                    Select Case tType
                        Case "Next Activity"
                            Connect.add_cs_NextActivity(mTopic)
                        Case "Previous Activity"
                            Connect.add_cs_PreviousActivity(mTopic)
                        Case "Update"
                            Connect.add_cs_Update(mTopic)
                        Case "Create"
                            Connect.add_cs_Create(mTopic)
                        Case "Confirm"
                            Connect.add_cs_Confirm(mTopic)
                        Case "Input"
                            Connect.add_cs_Input(mTopic)
                        Case "Assemble"
                            Connect.add_cs_Assemble(mTopic)
                        Case "Request"
                            Connect.add_cs_Request(mTopic)
                        Case "Approve"
                            Connect.add_cs_Approve(mTopic)
                        ' The attribute text is "Authority", while the marker method carries a
                        ' different name. A map that writes "Authorization" as its Type falls to
                        ' Case Else.
                        Case "Authority"
                            Connect.add_cs_Authorization(mTopic)
                        Case "Notification"
                            Connect.add_cs_Notification(mTopic)
                        Case "Output"
                            Connect.add_cs_Output(mTopic)
                        Case "Raise"
                            Connect.add_cs_Raise(mTopic)
                        Case "Recommendation"
                            Connect.add_cs_Recommendation(mTopic)
                        Case "Obtain"
                            Connect.add_cs_Obtain(mTopic)
                        Case "Close"
                            Connect.add_cs_Close(mTopic)

                        ' Any other Type text adds no marker.
                        Case Else
                    End Select
                End If
                ' TopicLabel is cleared on every topic in the loop, whatever else happened to it,
                ' so any topic label present in the sub-map file is dropped before saving. This is
                ' separate from the text label added to the central topic before the loop.
                mTopic.TopicLabel = ""
            Next

            ' Save comes before Close, so the markers, attributes and cleared labels set above are
            ' written to the sub-map file. The caller's map, changed at the start, is not saved
            ' here.
            LinkedMapDoc.Save()
            ' The sub-map is closed only after Save has returned. If Save throws, Close is skipped
            ' and the document stays open.
            LinkedMapDoc.Close()
            ' The document object is not used after this. Dropping the reference here keeps a
            ' closed document from being touched by any later code in this method.
            LinkedMapDoc = Nothing
            ' Removes the assertion made at the start. It is reached only when every step above
            ' succeeded.
            System.Security.CodeAccessPermission.RevertAll()
        Catch ex As Exception
            ' Any exception in the block, such as a failure to open the sub-map, is shown in
            ' a message box and not rethrown, so the method returns normally either way. Every
            ' step after the failing one is skipped, including Save, Close and RevertAll. The
            ' marker and link already added to the caller's topic at the start stay in place.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

End Module
