''' <summary>
''' Shared helpers of the add-in: the licence object, the splash/About window and the ribbon
''' tab and groups created in Connect.OnConnection.
''' </summary>
Public Module Commons

    ''' <summary>Created in Connect.OnConnection before the licence check.</summary>
    Public OOptions As ClsOptions

    ''' <summary>
    ''' modal True shows frmSplash as the About dialog (ShowDialog, with the update check).
    ''' modal False shows it at start-up without blocking; it closes itself after a few seconds.
    ''' The second argument has no use.
    ''' </summary>
    Public Sub p_ModalSplash(ByVal modal As Boolean, ByVal unused As Boolean)
        Try
            Dim frmSplashScreen As New frmSplash(modal)
            If modal Then
                frmSplashScreen.ShowDialog()
                frmSplashScreen.Dispose()
            Else
                frmSplashScreen.Show()
            End If
        Catch ex As Exception
            ' A failing splash must not stop the start-up that follows it.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>Adds the add-in's ribbon tab to the host.</summary>
    Public Function CreateRibbon(ByVal application As Mindjet.MindManager.Interop.Application, ByVal caption As String, ByVal urn As String) As Mindjet.MindManager.Interop.ribbonTab
        Return application.Ribbon.Tabs.Add(caption, urn)
    End Function

    ''' <summary>Adds a group to a ribbon tab made by CreateRibbon.</summary>
    Public Function CreateGroupTab(ByVal tab As Mindjet.MindManager.Interop.ribbonTab, ByVal caption As String, ByVal urn As String) As Mindjet.MindManager.Interop.RibbonGroup
        Return tab.Groups.Add(caption, urn)
    End Function

End Module
