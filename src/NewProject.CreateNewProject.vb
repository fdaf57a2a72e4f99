Imports System.IO
Imports Extensibility
Imports System.Xml
Imports System.Runtime.InteropServices.Marshal


Partial Module NewProject


    ''' <summary>
    ''' Builds a new project workspace under ProjectSaveLocation, named by ProjectPrefixName. Any
    ''' schema other than "Default" first overrides the module's template paths, bookmarks and
    ''' guidance values. Then the folder tree is created, templates and dashboards are copied and
    ''' renamed, and the framework is built.
    ''' </summary>
    Public Sub CreateNewProject()
        ' Every project starts from the values declared in NewProject.vb, not from those an
        ' earlier project's schema left: the module's field initialisers run again.
        GetType(NewProject).TypeInitializer.Invoke(Nothing, Nothing)
        ' The three bookmark fields that only the path1, path2 and path3 entries can set are
        ' cleared to Nothing after the reset. After this line, each holds a value only when the
        ' chosen schema gives that entry a real Path and a BookMark. With "Default", all three
        ' stay Nothing.
        pathExecutionDesktopBM = Nothing : PathDocumentDesktopBM = Nothing : pathOrgChartBM = Nothing

        ' The folder is the save location joined to the prefix with one backslash. For example,
        ' "C:\Projects" and "Alpha" give "C:\Projects\Alpha". Every later path is built from this
        ' value.
        Dim sProjFolder As String = Connect.ProjectSaveLocation & "\" & Connect.ProjectPrefixName

        ' The Try covers every step from reading the schema to BuildFramework. There is no Finally
        ' block, so no cleanup step runs on the early Exit Sub or after a caught failure.
        Try
            ' The match is on the exact text "Default". With "Default", the XML is never read and
            ' every dA*, path*, Process* and activity* value keeps its declared value.
            If Not Connect.ProjectSchema = "Default" Then
                ' A rejected schema ends the run here, before WriteXml is called or any folder is
                ' created, so a bad schema leaves nothing on disk.
                If Not ValidateSchema(Connect.ProjectSchema) Then
                    ' ValidateSchema is given only the schema name, and the message carries no
                    ' reason, so the cause of a rejection has to be traced inside ValidateSchema.
                    MsgBox("Schema Bad")
                    ' Leaving here throws no exception, so the outer Catch is not reached either.
                    ' The module keeps the declared values set by the reset at the top.
                    Exit Sub

                Else

                    ' A new document is built on every call, so no parsed schema is kept between
                    ' projects. The file is read again each time a non-default schema is chosen.
                    Dim docSchema As New XmlDocument()
                    ' With no resolver, Load does not fetch external DTDs or entities referenced
                    ' by the schema file. Only the file itself is parsed.
                    docSchema.XmlResolver = Nothing
                    ' strProjectTemplates is joined straight to a file name here, and to a folder
                    ' name further down, so it must end with a backslash.
                    docSchema.Load(Connect.strProjectTemplates & "xmlMySchemas.xml")

                    ' The query is relative to the document, so the root element must be named
                    ' MySchemas. Otherwise docNode is Nothing and the loop below throws into the
                    ' outer Catch.
                    Dim docNode As XmlNode = docSchema.SelectSingleNode("MySchemas")
                    ' If no child of MySchemas has a Name equal to the chosen schema, the loop
                    ' applies nothing. The run then goes on with the declared values, just as it
                    ' would with "Default".
                    Dim node As XmlNode
                    ' node walks the schema entries and nodes walks the items inside a matched
                    ' entry. XmlDocument drops insignificant whitespace by default, so indentation
                    ' in the file adds no text nodes to either loop.
                    Dim nodes As XmlNode
                    ' Every child of MySchemas is read for a Name attribute. A child without one,
                    ' or a comment node, throws and ends the whole run through the outer Catch.
                    For Each node In docNode.ChildNodes

                        ' If two schema entries share the same Name, both are applied in document
                        ' order, so values from the later one overwrite the earlier one.
                        If node.Attributes("Name").Value = Connect.ProjectSchema Then

                            ' Each entry inside the matched schema must carry an Id attribute. The
                            ' Id picks which module variables it fills.
                            For Each nodes In node.ChildNodes

                                ' Ids not listed below are ignored. If an Id appears twice, the
                                ' later entry wins.
                                Select Case nodes.Attributes("Id").Value
                                    ' As an example, an item with Id "dA1", Path "C:\T\Plan.docx",
                                    ' BookMark "B1", OGCGuidance "*" and UserGuidance "Read first"
                                    ' sets dA1, dA1bm and dA1ug and leaves dA1og as declared.
                                    ' Attribute names are matched with case, so writing "path" for
                                    ' "Path" finds nothing and the read throws.
                                    Case "dA1"
                                        ' "*" means keep the current value. BookMark is read only
                                        ' when Path is given, so an entry with a real Path also
                                        ' needs a BookMark attribute. OGCGuidance and UserGuidance
                                        ' are read on every entry and must be present, even if
                                        ' only as "*".
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            ' Path is written before BookMark is read. If BookMark
                                            ' is missing, dA1 has already changed when the read
                                            ' throws. The outer Catch then ends the run, and the
                                            ' next call resets the module, so the half-applied
                                            ' value is never copied.
                                            dA1 = nodes.Attributes("Path").Value
                                            dA1bm = nodes.Attributes("BookMark").Value
                                        End If
                                        ' Only the exact one-character text "*" keeps the value.
                                        ' An empty attribute is not "*", so OGCGuidance="" sets
                                        ' dA1og to an empty string instead of keeping the declared
                                        ' text.
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA1og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        ' The three attributes are tested separately. An item can
                                        ' therefore change its guidance text while keeping the
                                        ' declared path, or the other way round.
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA1ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA2 follows the same pattern as dA1. In the copy step it
                                    ' goes to the pBaseline folder, directly after dA1.
                                    Case "dA2"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA2 = nodes.Attributes("Path").Value
                                            dA2bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA2og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA2ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' No case reads dA3 or dA5, so items with those Ids pass
                                    ' through the Select with no effect. dA4 is copied to
                                    ' pBaseline.
                                    Case "dA4"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA4 = nodes.Attributes("Path").Value
                                            dA4bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA4og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA4ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA6 is the last of the first four pBaseline copies. The copy
                                    ' after it is the first one into pRecords.
                                    Case "dA6"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA6 = nodes.Attributes("Path").Value
                                            dA6bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA6og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA6ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA7 is the first item copied to pRecords. If pRecords names
                                    ' a folder that the steps above did not create, the copy of
                                    ' dA7 throws, and every later copy is skipped, including the
                                    ' files for the project root.
                                    Case "dA7"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA7 = nodes.Attributes("Path").Value
                                            dA7bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA7og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA7ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA8 is the first of only two items copied to pReports. The
                                    ' other is dA18.
                                    Case "dA8"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA8 = nodes.Attributes("Path").Value
                                            dA8bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA8og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA8ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA12 goes to pRecords in the copy step, between dA8 and
                                    ' dA14.
                                    Case "dA12"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA12 = nodes.Attributes("Path").Value
                                            dA12bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA12og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA12ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA14 also goes to pRecords, so a records folder that cannot
                                    ' be written stops the run of copies at dA7 at the latest.
                                    Case "dA14"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA14 = nodes.Attributes("Path").Value
                                            dA14bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA14og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA14ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA16 goes back to pBaseline after the records and reports
                                    ' copies. The copies follow the item numbers, not the
                                    ' destination folders.
                                    Case "dA16"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA16 = nodes.Attributes("Path").Value
                                            dA16bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA16og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA16ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA18 is the second and last item sent to pReports.
                                    Case "dA18"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA18 = nodes.Attributes("Path").Value
                                            dA18bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA18og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA18ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA19 through dA22 are copied one after another into
                                    ' pBaseline.
                                    Case "dA19"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA19 = nodes.Attributes("Path").Value
                                            dA19bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA19og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA19ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' A Path given here replaces only the source. The destination
                                    ' name is still built from the prefix and the file name of the
                                    ' new path, so "D:\X\Risk.xlsx" becomes "Alpha - Risk.xlsx"
                                    ' when the prefix is "Alpha".
                                    Case "dA20"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA20 = nodes.Attributes("Path").Value
                                            dA20bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA20og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA20ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' If the file name of dA21 equals that of another pBaseline
                                    ' item, both copies land on one destination. Because overwrite
                                    ' is on, the later copy replaces the earlier one.
                                    Case "dA21"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA21 = nodes.Attributes("Path").Value
                                            dA21bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA21og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA21ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "dA22"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA22 = nodes.Attributes("Path").Value
                                            dA22bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA22og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA22ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA23 goes to pRecords, one of the two records copies that
                                    ' come after the run of baseline copies.
                                    Case "dA23"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA23 = nodes.Attributes("Path").Value
                                            dA23bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA23og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA23ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA24 goes to pBaseline, between the two last pRecords items,
                                    ' dA23 and dA25.
                                    Case "dA24"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA24 = nodes.Attributes("Path").Value
                                            dA24bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA24og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA24ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dA25 is the last item copied to pRecords.
                                    Case "dA25"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dA25 = nodes.Attributes("Path").Value
                                            dA25bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dA25og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dA25ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' dAX1 and dAX2 go to pBaseline. They are the last two
                                    ' prefixed copies before the files for the project root.
                                    Case "dAX1"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dAX1 = nodes.Attributes("Path").Value
                                            dAX1bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dAX1og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dAX1ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "dAX2"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            dAX2 = nodes.Attributes("Path").Value
                                            dAX2bm = nodes.Attributes("BookMark").Value
                                        End If
                                        If Not nodes.Attributes("OGCGuidance").Value = "*" Then
                                            dAX2og = nodes.Attributes("OGCGuidance").Value
                                        End If
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            dAX2ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' The path1 to path3 entries read only Path and BookMark.
                                    ' Their guidance attributes, if any, are not used.
                                    Case "path1"
                                        ' No guidance attribute is read for path entries, so those
                                        ' attributes may be left out. Only Path must be present.
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            ' This is only the source location. The file is copied
                                            ' to the project root further down under its own file
                                            ' name.
                                            pathExecutionDesktop = nodes.Attributes("Path").Value
                                            ' This is the only line that can give
                                            ' pathExecutionDesktopBM a value after the reset. It
                                            ' stays Nothing for every schema whose path1 entry is
                                            ' absent or has Path "*".
                                            pathExecutionDesktopBM = nodes.Attributes("BookMark").Value
                                        End If

                                    ' path2 fills pathDocumentDesktop. Like path1, it is copied to
                                    ' the project root under its own file name, with no prefix
                                    ' added.
                                    Case "path2"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            pathDocumentDesktop = nodes.Attributes("Path").Value
                                            PathDocumentDesktopBM = nodes.Attributes("BookMark").Value
                                        End If

                                    ' path3 fills pathOrgChart, which is copied to the root after
                                    ' pathHealthCheck and before pathProjectDashboard.
                                    Case "path3"
                                        If Not nodes.Attributes("Path").Value = "*" Then
                                            pathOrgChart = nodes.Attributes("Path").Value
                                            ' As with path1 and path2, pathOrgChartBM stays
                                            ' Nothing from the reset unless this line runs.
                                            pathOrgChartBM = nodes.Attributes("BookMark").Value
                                        End If

                                    ' The Process entries read only UserGuidance, so no Path or
                                    ' BookMark attribute is needed on them.
                                    Case "Process1"
                                        ' Process1 to Process7 each set only their own field. None
                                        ' of these values is used by the folder or copy steps in
                                        ' this method.
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            Process1ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "Process2"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            Process2ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "Process3"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            Process3ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "Process4"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            Process4ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "Process5"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            Process5ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "Process6"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            Process6ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "Process7"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            ' Process7 is the highest Process Id read, so an entry
                                            ' such as Process8 matches no case and changes
                                            ' nothing.
                                            Process7ug = nodes.Attributes("UserGuidance").Value
                                        End If


                                    ' The activity entries also read only UserGuidance. Missing
                                    ' Ids simply leave the matching variable unchanged.
                                    Case "activity1"
                                        ' An activity entry needs only Id and UserGuidance. A
                                        ' missing UserGuidance makes the read throw, and that ends
                                        ' the whole run in the outer Catch.
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity1ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity2"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity2ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity3"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity3ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity4"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity4ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity5"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity5ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity6"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity6ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity7"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity7ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity8"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity8ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity9"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity9ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' Ids are compared as whole strings, so "activity010" does not
                                    ' reach this case. Only the exact text "activity10" does.
                                    Case "activity10"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity10ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity11"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity11ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity12"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity12ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity13"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity13ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity14"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity14ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity15"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity15ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity16"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity16ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity17"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity17ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity18"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity18ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity19"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity19ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' Like the Process values, the activity values are only stored
                                    ' here. The folder, copy and rename steps in this method read
                                    ' none of them.
                                    Case "activity20"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity20ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity21"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity21ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity22"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity22ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity23"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity23ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity24"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity24ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity25"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity25ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity26"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity26ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity27"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity27ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity28"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity28ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity29"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity29ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity30"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity30ug = nodes.Attributes("UserGuidance").Value
                                        End If


                                    ' A value read here lasts only until the next CreateNewProject
                                    ' call, when the reset at the top restores the declared value.
                                    Case "activity31"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity31ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity32"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity32ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity33"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity33ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity34"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity34ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity35"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity35ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity36"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity36ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity37"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity37ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity38"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity38ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    Case "activity39"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity39ug = nodes.Attributes("UserGuidance").Value
                                        End If

                                    ' activity40 is the highest activity Id read. activity41 and
                                    ' above match no case.
                                    Case "activity40"
                                        If Not nodes.Attributes("UserGuidance").Value = "*" Then
                                            activity40ug = nodes.Attributes("UserGuidance").Value
                                        End If


                                End Select
                            Next

                        End If

                    Next

                End If

            End If


            ' This runs on both the "Default" path and the schema path, after any overrides have
            ' been applied and before any folder exists.
            WriteXml()


            ' CreateDirectory also creates missing parent folders and does nothing if the folder
            ' already exists. Running this again on an existing project does not fail here.
            System.IO.Directory.CreateDirectory(sProjFolder)
            ' The Project Framework folder must exist before CopyTemplates and the first
            ' RenameTemplates call below use it as a destination.
            System.IO.Directory.CreateDirectory(sProjFolder & "\" & "Project Framework" & "\")
            'Project Folder
            System.IO.Directory.CreateDirectory(sProjFolder & "\" & "Projektdokumente" & "\")
            'Project Sub Folders
            System.IO.Directory.CreateDirectory(sProjFolder & "\" & "Projektdokumente" & "\" & "Baselines" & "\")
            ' The copy step writes into these subfolders through pBaseline, pReports and pRecords.
            ' If a target folder named by one of them is not created here, File.Copy throws for
            ' that file.
            System.IO.Directory.CreateDirectory(sProjFolder & "\" & "Projektdokumente" & "\" & "Berichte" & "\")
            ' CreateDirectory ignores the trailing separator, so "Aufzeichnungen\" and
            ' "Aufzeichnungen" create the same folder.
            System.IO.Directory.CreateDirectory(sProjFolder & "\" & "Projektdokumente" & "\" & "Aufzeichnungen" & "\")
            ' Phasenplaene, Arbeitspakete, Teamplaene and Spezialistenprodukte receive nothing
            ' from the copy step in this method unless pBaseline, pReports or pRecords names one
            ' of them, so they may stay empty.
            System.IO.Directory.CreateDirectory(sProjFolder & "\" & "Projektdokumente" & "\" & "Phasenplaene" & "\")
            System.IO.Directory.CreateDirectory(sProjFolder & "\" & "Projektdokumente" & "\" & "Arbeitspakete" & "\")
            System.IO.Directory.CreateDirectory(sProjFolder & "\" & "Projektdokumente" & "\" & "Teamplaene" & "\")
            ' After this line the whole folder tree exists, even if a later copy fails, because
            ' every folder is created before any file work starts.
            System.IO.Directory.CreateDirectory(sProjFolder & "\" & "Projektdokumente" & "\" & "Spezialistenprodukte" & "\")


            'Baselines

            Try
                ' pBaseline, pReports and pRecords are joined with no separator added, so each
                ' must supply its own leading and trailing backslash. For example, if pBaseline is
                ' "\Baselines\" and dA1 is "C:\T\Plan.docx", the copy goes to
                ' "C:\Projects\Alpha\Projektdokumente\Baselines\Alpha - Plan.docx". Overwrite is
                ' True, so a rerun replaces earlier copies.
                System.IO.File.Copy(dA1, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA1), True)
                ' If the schema gave "*" for dA2, the declared source is copied. The prefix and
                ' the " - " separator are added either way.
                System.IO.File.Copy(dA2, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA2), True)
                ' Path.GetFileName keeps the extension and drops the folders. Two sources with the
                ' same file name in different folders therefore map to one destination.
                System.IO.File.Copy(dA4, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA4), True)
                ' dA6 closes the first group of pBaseline copies. Up to here, a failure stops the
                ' copying only at the item that threw.
                System.IO.File.Copy(dA6, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA6), True)
                ' The destinations are not all the same: dA7, dA12, dA14, dA23 and dA25 go to
                ' pRecords, while dA8 and dA18 go to pReports. Copies run in this order, and the
                ' first one that throws, for example on an empty or missing source, skips every
                ' copy after it.
                System.IO.File.Copy(dA7, sProjFolder & "\" & "Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA7), True)
                ' dA8 is the first file sent to pReports. If the pReports folder was not created
                ' above, this copy throws and skips everything after it, including the root files.
                System.IO.File.Copy(dA8, sProjFolder & "\" & "Projektdokumente" & pReports & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA8), True)
                ' dA12 follows the same prefix rule as dA7 and also goes to pRecords.
                System.IO.File.Copy(dA12, sProjFolder & "\" & "Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA12), True)
                System.IO.File.Copy(dA14, sProjFolder & "\" & "Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA14), True)
                ' dA16 returns to pBaseline, so a failure in the records or reports copies before
                ' it also leaves this baseline file uncopied.
                System.IO.File.Copy(dA16, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA16), True)
                ' dA18 is the last file sent to pReports.
                System.IO.File.Copy(dA18, sProjFolder & "\" & "Projektdokumente" & pReports & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA18), True)
                System.IO.File.Copy(dA19, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA19), True)
                System.IO.File.Copy(dA20, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA20), True)
                System.IO.File.Copy(dA21, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA21), True)
                System.IO.File.Copy(dA22, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA22), True)
                ' dA23 and dA25 are the only records copies left after this point.
                System.IO.File.Copy(dA23, sProjFolder & "\" & "Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA23), True)
                System.IO.File.Copy(dA24, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA24), True)
                System.IO.File.Copy(dA25, sProjFolder & "\" & "Projektdokumente" & pRecords & Connect.ProjectPrefixName & " - " & Path.GetFileName(dA25), True)
                ' If dAX1 or dAX2 fails to copy, every prefixed dA file before it is already in
                ' place, but none of the root files is copied.
                System.IO.File.Copy(dAX1, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dAX1), True)
                System.IO.File.Copy(dAX2, sProjFolder & "\" & "Projektdokumente" & pBaseline & Connect.ProjectPrefixName & " - " & Path.GetFileName(dAX2), True)


                ' The dashboard and desktop files are placed in the project root under their
                ' unchanged file names, without the prefix. The root is passed to RenameTemplates
                ' below.
                System.IO.File.Copy(pathExecutionDesktop, sProjFolder & "\" & Path.GetFileName(pathExecutionDesktop), True)

                ' pathDocumentDesktop comes from path2 if the schema set it. A failure on
                ' pathExecutionDesktop above skips this copy and all the root copies after it.
                System.IO.File.Copy(pathDocumentDesktop, sProjFolder & "\" & Path.GetFileName(pathDocumentDesktop), True)

                ' pathHealthCheck, pathProjectDashboard and pathProjectReport are never set from
                ' the schema, so they always come from whatever the module holds when this runs.
                System.IO.File.Copy(pathHealthCheck, sProjFolder & "\" & Path.GetFileName(pathHealthCheck), True)

                ' pathOrgChart comes from path3. Root copies keep their own file names, so if this
                ' file shares a name with another root source, the later copy replaces the earlier
                ' one.
                System.IO.File.Copy(pathOrgChart, sProjFolder & "\" & Path.GetFileName(pathOrgChart), True)
                System.IO.File.Copy(pathProjectDashboard, sProjFolder & "\" & Path.GetFileName(pathProjectDashboard), True)
                ' pathProjectReport is the last copy. After it, or after any copy failure, control
                ' moves on to CopyTemplates.
                System.IO.File.Copy(pathProjectReport, sProjFolder & "\" & Path.GetFileName(pathProjectReport), True)

            Catch ex As Exception
                ' A copy failure is reported, but it does not stop the run. Execution continues
                ' with CopyTemplates, so the project is built with only the files copied before
                ' the failure.
                MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
            End Try

            ' pLang picks the language folder under the templates root. For example, a root of
            ' "C:\T\" and a pLang of "DE" read from "C:\T\DE\Map Templates\Support\".
            CopyTemplates(Connect.strProjectTemplates & pLang & "\Map Templates\Support\", sProjFolder & "\" & "Project Framework" & "\")


            ' Renaming must follow CopyTemplates so that the copied support templates are present.
            ' The framework folder is handled first, then the project root.
            RenameTemplates(sProjFolder & "\" & "Project Framework" & "\")
            ' The root pass gets the unprefixed dashboard and desktop files copied above. The
            ' prefixed documents sit two levels down under Projektdokumente.
            RenameTemplates(sProjFolder)


            ' This is reached only if nothing in the outer block has thrown. Any earlier failure
            ' outside the inner copy block skips it.
            BuildFramework()

        Catch ex As Exception
            ' Schema, folder, template and build failures all end here with a message. Folders and
            ' files already created are left in place.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try

    End Sub



End Module
