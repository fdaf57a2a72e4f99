' Finishes a newly created project by editing two MindManager maps that already sit in the project
' folder: the execution cockpit and the project cockpit. Each map's central topic gets the project
' title, a project-manager label and a hyperlink to the other map, so the two cockpits point at
' each other. The project cockpit is then walked topic by topic. Topics tagged with the add-in's
' attribute namespace get process or activity links, optional user-guidance links taken from
' module-level values ending in "ug", and linked maps through linkMaps. A progress window stays
' open for the whole run, and on success both maps are saved and closed before it goes.
Imports System.IO.Path

Partial Module NewProject

    ''' <summary>
    ''' Reads state held outside this method: Connect.ProjectSaveLocation, ProjectPrefixName and
    ''' ProjectManager, the MindManager application object Connect.o_MM, pathExecutionDesktop and
    ''' pathExecutionDesktopBM, and the Process*ug and activity*ug strings. Both map files must
    ''' already exist in the project folder, because they are opened here, not created. Any failure
    ''' outside the per-topic handler shows a message box and closes the progress window instead of
    ''' reaching the caller.
    ''' </summary>
    Public Sub BuildFramework()

        ' The project folder is the save location plus a subfolder named after the prefix. With
        ' save location D:\Work and prefix Alpha, sPath is D:\Work\Alpha. If pathExecutionDesktop
        ' ends in X.mmap, the execution map opened below is D:\Work\Alpha\Alpha - X.mmap.
        Dim sPath As String = Connect.ProjectSaveLocation & "\" & Connect.ProjectPrefixName
        ' Shown modelessly, so this method keeps running while it is visible; the loop below sets
        ' its caption and advances its bar.
        Dim o_Proj_Progress As New frmCreateProgress()
        o_Proj_Progress.Show()

        Try
            Dim TempPerm As Security.Permissions.FileIOPermission
            ' Write permission is asserted for exactly the execution map path, built the same way
            ' as in the Open call below. GetFileName, imported from System.IO.Path, keeps only the
            ' file name and extension of pathExecutionDesktop, so that file's folder is ignored.
            TempPerm = New Security.Permissions.FileIOPermission(Security.Permissions.FileIOPermissionAccess.Write, sPath & "\" & Connect.ProjectPrefixName & " - " & GetFileName(pathExecutionDesktop))
            ' The assertion stays active for this stack frame until RevertAll. A second Assert in
            ' the same frame throws, which is why RevertAll runs before TempPerm2 is asserted.
            TempPerm.Assert()
            ' Any failure to open this map goes straight to the outer handler, and the second map
            ' is then never touched.
            Dim o_Main_Doc As Mindjet.MindManager.Interop.Document = Connect.o_MM.Documents.Open(sPath & "\" & Connect.ProjectPrefixName & " - " & GetFileName(pathExecutionDesktop), "", False)
            ' vbCrLf splits the central topic into two lines: the fixed German title, then the
            ' project prefix.
            o_Main_Doc.CentralTopic.Text = "Cockpit der Ausführung" & vbCrLf & Connect.ProjectPrefixName
            ' Puts the project manager's name on the central topic as a text label.
            o_Main_Doc.CentralTopic.TextLabels.AddTextLabel("Projektmanager: " & Connect.ProjectManager, True)
            ' Relative link from the execution cockpit to the project cockpit in the same folder.
            ' This name must match the file opened further down, or the link points nowhere.
            o_Main_Doc.CentralTopic.CreateHyperlink("\" & Connect.ProjectPrefixName & " - Cockpit des Projekts.mmap")

            ' Saved and closed before the second map is opened, so this method holds only one of
            ' the two maps open at a time.
            o_Main_Doc.Save()
            o_Main_Doc.Close()
            ' Removes the first assertion so that the frame is free for the second one.
            Security.CodeAccessPermission.RevertAll()

            Dim TempPerm2 As Security.Permissions.FileIOPermission
            ' The second assertion covers only the project cockpit file, which is the one edited
            ' and saved for the rest of the method.
            TempPerm2 = New Security.Permissions.FileIOPermission(Security.Permissions.FileIOPermissionAccess.Write, sPath & "\" & Connect.ProjectPrefixName & " - Cockpit des Projekts.mmap")
            TempPerm2.Assert()
            Dim o_Doc As Mindjet.MindManager.Interop.Document = Connect.o_MM.Documents.Open(sPath & "\" & Connect.ProjectPrefixName & " - Cockpit des Projekts.mmap", "", False)
            o_Doc.CentralTopic.Text = "Cockpit des Projekts" & vbCrLf & Connect.ProjectPrefixName
            o_Doc.CentralTopic.TextLabels.AddTextLabel("Projektmanager: " & Connect.ProjectManager, True)
            ' Back-link to the execution map, mirroring the link set on the first map, with
            ' pathExecutionDesktopBM appended directly after the file name.
            o_Doc.CentralTopic.CreateHyperlink("\" & Connect.ProjectPrefixName & " - " & GetFileName(pathExecutionDesktop) & pathExecutionDesktopBM)

            ' Declared outside the loop, so the For Each below uses it as its control variable;
            ' the selection value is replaced on the first pass.
            Dim o_Topic As Mindjet.MindManager.Interop.Topic = o_Doc.Selection.PrimaryTopic

            ' Walks every topic in the map (mmRangeAllTopics), not just the central topic's
            ' children, so tagged topics at any depth are handled. Each topic adds one step to the
            ' progress bar.
            For Each o_Topic In o_Doc.Range(Mindjet.MindManager.Interop.MmRange.mmRangeAllTopics)

                ' Sets the window caption while the bar is in its early bands. Every band writes
                ' the same wait message, and from 40 upward the caption is left as it was.
                If o_Proj_Progress.ProgressBar1.Value < 10 Then
                    o_Proj_Progress.Text = "Ihr Projekt wird angelegt. Bitte warten …"
                ElseIf o_Proj_Progress.ProgressBar1.Value > 10 And o_Proj_Progress.ProgressBar1.Value < 20 Then
                    o_Proj_Progress.Text = "Ihr Projekt wird angelegt. Bitte warten …"
                ElseIf o_Proj_Progress.ProgressBar1.Value > 20 And o_Proj_Progress.ProgressBar1.Value < 30 Then
                    o_Proj_Progress.Text = "Ihr Projekt wird angelegt. Bitte warten …"
                ElseIf o_Proj_Progress.ProgressBar1.Value > 30 And o_Proj_Progress.ProgressBar1.Value < 40 Then
                    o_Proj_Progress.Text = "Ihr Projekt wird angelegt. Bitte warten …"
                ElseIf o_Proj_Progress.ProgressBar1.Value = Nothing Then
                End If

                ' Per-topic handler: an error on one topic is shown in a message box and the loop
                ' moves on to the next topic, so one bad topic does not stop the build.
                Try
                    ' Only topics that carry the add-in's attribute namespace are changed. All
                    ' other topics are skipped but still count toward progress.
                    If o_Topic.HasAttributesNamespace("http://www.olympic-limited.co.uk") = True Then
                        ' TopicId chooses the handling in the Select below; LinkedMap is read from
                        ' the same namespace after it.
                        Dim topicId As String = o_Topic.Attributes.Item("http://www.olympic-limited.co.uk").GetAttributeValue("TopicId")
                        Dim linkedMap As String
                        ' The label is cleared on every tagged topic, whether or not its TopicId
                        ' matches a case.
                        o_Topic.TopicLabel = ""

                        ' IDs follow a pattern: _aN for the seven processes and _aNtM for the
                        ' activities of process N. Activity IDs map to activity1ug through
                        ' activity40ug in order of process and then activity, so the numbering
                        ' carries on across processes. _a1 has t1–t6 (1–6), _a2 t1–t5 (7–11), _a3
                        ' t1–t8 (12–19), _a4 t1–t8 (20–27), _a5 t1–t3 (28–30), _a6 t1–t5 (31–35)
                        ' and _a7 t1–t5 (36–40). Inserting an activity shifts every later number.
                        Select Case topicId


                            ' Process topics always get the process URL. The user-guidance link
                            ' and the UserURL attribute are added only when the matching
                            ' ProcessNug is not "*"; a "*" value skips both.
                            Case "_a1"
                                Connect.add_cs_ProcessURL(o_Topic)
                                If Not Process1ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    ' Set after add_cs_UserGuidance, storing this process's
                                    ' guidance string in the topic's UserURL attribute.
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", Process1ug)
                                End If
                            Case "_a2"
                                Connect.add_cs_ProcessURL(o_Topic)
                                If Not Process2ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", Process2ug)
                                End If
                            Case "_a3"
                                Connect.add_cs_ProcessURL(o_Topic)
                                If Not Process3ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", Process3ug)
                                End If
                            Case "_a4"
                                Connect.add_cs_ProcessURL(o_Topic)
                                If Not Process4ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", Process4ug)
                                End If
                            Case "_a5"
                                Connect.add_cs_ProcessURL(o_Topic)
                                If Not Process5ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", Process5ug)
                                End If
                            Case "_a6"
                                Connect.add_cs_ProcessURL(o_Topic)

                                If Not Process6ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", Process6ug)
                                End If
                            Case "_a7"
                                Connect.add_cs_ProcessURL(o_Topic)
                                If Not Process7ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", Process7ug)
                                End If
                            ' Activity topics get add_cs_ActivityURL instead of the process URL;
                            ' the "*" rule for guidance works as it does for processes.
                            Case "_a1t1"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity1ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity1ug)
                                End If
                            Case "_a1t2"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity2ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity2ug)
                                End If
                            Case "_a1t3"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity3ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity3ug)
                                End If
                            Case "_a1t4"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity4ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity4ug)
                                End If
                            Case "_a1t5"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity5ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity5ug)
                                End If
                            Case "_a1t6"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity6ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity6ug)
                                End If
                            ' Worked example: _a2t1 is the seventh activity overall, because _a1
                            ' has six (t1–t6), so it reads activity7ug.
                            Case "_a2t1"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity7ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity7ug)
                                End If
                            Case "_a2t2"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity8ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity8ug)
                                End If
                            Case "_a2t3"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity9ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity9ug)
                                End If
                            Case "_a2t4"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity10ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity10ug)
                                End If
                            Case "_a2t5"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity11ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity11ug)
                                End If
                            ' _a3t1 comes after the five _a2 activities (7–11), so it reads
                            ' activity12ug.
                            Case "_a3t1"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity12ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity12ug)
                                End If
                            Case "_a3t2"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity13ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity13ug)
                                End If
                            Case "_a3t3"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity14ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity14ug)
                                End If
                            Case "_a3t4"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity15ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity15ug)
                                End If
                            Case "_a3t5"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity16ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity16ug)
                                End If
                            Case "_a3t6"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity17ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity17ug)
                                End If
                            Case "_a3t7"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity18ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity18ug)
                                End If
                            Case "_a3t8"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity19ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity19ug)
                                End If

                            ' _a3 ends at t8 with activity19ug, so _a4t1 starts at activity20ug.
                            Case "_a4t1"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity20ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity20ug)
                                End If
                            Case "_a4t2"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity21ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity21ug)
                                End If
                            Case "_a4t3"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity22ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity22ug)
                                End If
                            Case "_a4t4"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity23ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity23ug)
                                End If
                            Case "_a4t5"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity24ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity24ug)
                                End If
                            Case "_a4t6"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity25ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity25ug)
                                End If
                            Case "_a4t7"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity26ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity26ug)

                                End If
                            Case "_a4t8"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity27ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity27ug)
                                End If
                            ' _a4t8 used activity27ug, and _a5 has only three activities, 28 to
                            ' 30.
                            Case "_a5t1"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity28ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity28ug)
                                End If
                            Case "_a5t2"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity29ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity29ug)
                                End If
                            Case "_a5t3"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity30ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity30ug)
                                End If
                            ' _a6t1 reads activity31ug; _a6 has five activities, 31 to 35.
                            Case "_a6t1"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity31ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity31ug)
                                End If
                            Case "_a6t2"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity32ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity32ug)
                                End If
                            Case "_a6t3"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity33ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity33ug)
                                End If
                            Case "_a6t4"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity34ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity34ug)
                                End If
                            Case "_a6t5"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity35ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity35ug)
                                End If
                            ' _a7t1 reads activity36ug.
                            Case "_a7t1"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity36ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity36ug)
                                End If
                            Case "_a7t2"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity37ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity37ug)
                                End If
                            Case "_a7t3"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity38ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity38ug)

                                End If
                            Case "_a7t4"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity39ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity39ug)

                                End If
                            ' Last activity: _a7t5 reads activity40ug, the highest activity
                            ' guidance value used here.
                            Case "_a7t5"
                                Connect.add_cs_ActivityURL(o_Topic)
                                If Not activity40ug = "*" Then
                                    Connect.add_cs_UserGuidance(o_Topic)
                                    o_Topic.Attributes("http://www.olympic-limited.co.uk").SetAttributeValue("UserURL", activity40ug)
                                End If

                            ' Any other TopicId gets no URL or guidance, but it still has its
                            ' label cleared above and goes through the LinkedMap step below.
                            Case Else

                        End Select

                        ' Read for every tagged topic after the Select, so processes, activities
                        ' and unmatched IDs can all carry a linked map.
                        linkedMap = o_Topic.Attributes("http://www.olympic-limited.co.uk").GetAttributeValue("LinkedMap")

                        ' Compares with the literal text "null", so a topic whose attribute holds
                        ' that text is treated as having no linked map.
                        If Not linkedMap = "null" Then
                            ' linkMaps gets the attribute value and the topic. Any exception it
                            ' raises lands in the per-topic handler below and does not end the
                            ' loop.
                            linkMaps(linkedMap, o_Topic)
                        End If

                    End If

                Catch ex As Exception
                    ' Shows the message and stack trace; once the box is dismissed, the loop
                    ' carries on with the next topic.
                    MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
                End Try

                ' Sits outside the per-topic Try, so it runs for every topic, tagged or not. The
                ' bar's Maximum must cover the topic count. ProgressBar rejects a Value above
                ' Maximum, and that exception would go to the outer handler and end the loop.
                o_Proj_Progress.ProgressBar1.Value += 1
            Next


            ' The per-topic edits to this map and its back-link are written here in a single save,
            ' after every topic has been visited.
            o_Doc.Save()
            o_Doc.Close()

            o_Proj_Progress.Close()
            ' Ends the second assertion once the project cockpit has been saved and closed.
            Security.CodeAccessPermission.RevertAll()

        Catch ex As Exception

            ' Any failure outside the per-topic handler ends up here, such as opening or saving
            ' either map or a progress-bar error. The message names the error and its stack.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
            ' The progress window is closed so that it does not stay on screen after a failed run.
            o_Proj_Progress.Close()

        End Try

    End Sub

End Module
