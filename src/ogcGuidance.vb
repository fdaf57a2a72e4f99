Imports Mindjet.MindManager.Interop
Imports System.IO
''' <summary>
''' Stateless set of shared handlers that all work on the primary selected topic of the active
''' document held by Connect.o_MM. Each reads one named attribute from that topic and then either
''' hands a path to the operating system shell, opens a linked map, or shows Connect.OGCTpaneOPV2
''' and points Connect.OTPOPV2.ogcBrowser at a guidance page. Every handler catches any exception
''' itself and shows its message and stack trace in a message box, so no error reaches the caller.
''' </summary>
Public Class ogcGuidance

    Public Shared Sub cs_DocURLx_Fire()
        Try
            Dim oTopic As Mindjet.MindManager.Interop.Topic = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic
            ' The bookmark is joined straight onto DocURL with no separator added, so a separator
            ' appears only if one of the two stored values contains it. For example, DocURL
            ' "C:\d.htm" with BookMark "#s2" gives "C:\d.htm#s2".
            Dim strBookMark As String = oTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("BookMark")
            ' Process.Start passes the combined string to the shell, which opens it with whatever
            ' handler is registered for it. A missing file or an unknown association raises an
            ' exception, and the catch below reports it.
            Call Process.Start(oTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("DocURL") & strBookMark)
        Catch ex As Exception
            ' Shared error format for every handler in this class: the message, a blank line, then
            ' the stack trace.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub


    Public Shared Sub cs_Input_Fire()
        Try
            ' If PrimaryTopic is Nothing, the member access throws here and the catch reports it
            ' instead of opening the pane.
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            ' Only the exact text "null" suppresses the pane. Any other value, including an empty
            ' one, goes on into the path below.
            If ogcPage <> "null" Then
                ' The pane is activated and shown with its tab hidden on every call, so it
                ' reappears even if the user has hidden it since the last call.
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                ' The path is joined without adding a separator after strProjectTemplates, so that
                ' value must already end in one. For example, "C:\T\" with pLang "en" and OGCURL
                ' "a.htm" gives "C:\T\en\Guidance Templates\a.htm".
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as cs_Input_Fire: the topic's OGCURL is resolved under the language's Guidance
    ''' Templates folder and shown in the pane.
    ''' </summary>
    Public Shared Sub cs_Output_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Reads FolderURL under a different attribute namespace from every other handler here. The
    ''' value is given unchanged to the shell, so it must be a complete path or URL.
    ''' </summary>
    Public Shared Sub cs_FolderURL_Fire()
        Try
            Call Process.Start(Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.brimevia.co.uk").GetAttributeValue("FolderURL"))
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Same lookup and pane display as cs_Input_Fire, driven by the topic's OGCURL.
    ''' </summary>
    Public Shared Sub cs_ActivityURL_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Shared Sub cs_NextActivity_Fire()
        Try
            ' LinkedMap holds only the part of the file name after the project prefix.
            Dim linkedMap As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("LinkedMap")
            Dim documentFolder As String = Connect.o_MM.ActiveDocument.Path.ToString
            ' The file path is the active document's folder, a backslash, the ProjectPrefixName
            ' setting, " - " and LinkedMap. For example, folder "C:\P", prefix "Proj" and
            ' LinkedMap "Stage 2.mmap" give "C:\P\Proj - Stage 2.mmap". If no such file exists,
            ' Open fails and the catch reports it.
            Connect.o_MM.Documents(False).Open(documentFolder & "\" & My.Settings.ProjectPrefixName & " - " & linkedMap, "", True)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Identical to cs_NextActivity_Fire. Which map opens depends only on the LinkedMap stored on
    ''' the selected topic.
    ''' </summary>
    Public Shared Sub cs_PreviousActivity_Fire()
        Try
            Dim linkedMap As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("LinkedMap")
            Dim documentFolder As String = Connect.o_MM.ActiveDocument.Path.ToString
            Connect.o_MM.Documents(False).Open(documentFolder & "\" & My.Settings.ProjectPrefixName & " - " & linkedMap, "", True)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_Update_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_Confirm_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_Create_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_Assemble_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_Request_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_Raise_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_Recommendation_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_Obtain_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_Close_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Shared Sub cs_UserGuidance_Fire()
        Try
            ' Unlike OGCURL, UserURL is not combined with the templates folder or the language. It
            ' is handed to the browser exactly as stored, so it must be a complete location.
            Dim userUrl As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("UserURL")
            ' Here the sentinel for no page is "*" rather than "null". Any other value, empty
            ' included, is loaded.
            If userUrl <> "*" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = userUrl
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Public Shared Sub cs_NewDoc_Fire()
        Try
            ' A new dialog instance is created on each call, so no state carries over between
            ' uses.
            Dim FrmDialog As New frmCreateDocument()
            ' ShowDialog blocks until the dialog closes. Only an OK result triggers the explicit
            ' Close, and any other result goes straight to disposal.
            If FrmDialog.ShowDialog() = DialogResult.OK Then
                FrmDialog.Close()
            End If
            ' Runs whatever the dialog result, releasing the form once ShowDialog has returned.
            FrmDialog.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Same OGCURL-to-guidance-page flow as cs_Input_Fire.
    ''' </summary>
    Public Shared Sub cs_ProcessURL_Fire()
        Try
            Dim ogcPage As String = Connect.o_MM.ActiveDocument.Selection.PrimaryTopic.Item("http://www.olympic-limited.co.uk").GetAttributeValue("OGCURL")
            If ogcPage <> "null" Then
                Connect.OGCTpaneOPV2.Activate()
                Connect.OGCTpaneOPV2.Visible = True
                Connect.OGCTpaneOPV2.TabVisible = False
                Connect.OTPOPV2.ogcBrowser = Connect.strProjectTemplates & pLang & "\Guidance Templates\" & ogcPage
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the language's guidance index page, independent of any topic, so it works with no
    ''' selection. It uses Connect.commonPath rather than strProjectTemplates as the root.
    ''' </summary>
    Public Shared Sub General()
        Try
            ' The folder text ends in a backslash, so pLang can be joined directly. For example,
            ' commonPath "C:\Data" and pLang "en" give "C:\Data\OPTi-P2V2\en\Guidance
            ' Templates\index.html".
            Dim dataFolder As String = Connect.commonPath & "\OPTi-P2V2\"

            ' Only this handler sets the pane width. The topic-driven handlers leave it at
            ' whatever it was last set to.
            Connect.OGCTpaneOPV2.Width = 400

            Connect.OGCTpaneOPV2.Activate()
            Connect.OGCTpaneOPV2.Visible = True
            Connect.OGCTpaneOPV2.TabVisible = False
            ' Assigning ogcBrowser is the last step, after the pane has been sized, activated and
            ' made visible.
            Connect.OTPOPV2.ogcBrowser = dataFolder & pLang & "\Guidance Templates\index.html"
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

End Class
