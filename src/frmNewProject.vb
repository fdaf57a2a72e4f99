' Collects the settings for a new project, fills the schema list from an XML file, and unlocks its
' fields in order as each earlier entry passes its check. Four Boolean flags record whether the
' name, manager, save folder and dates are valid. Each change handler sets its own flag and then
' calls ValidateForm, which enables the create button only when all four flags hold and the
' project type index is 0 or 1. Clicking create copies the entries into shared members of Connect.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml
Public Class frmNewProject

    ''' <summary>
    ''' These flags start False and are changed only by their fields' handlers. ValidateForm reads
    ''' all four; vRegEx being True means the name passed the check.
    ''' </summary>
    Private vRegEx As Boolean = False
    Private vProjectManager As Boolean = False
    Private vDirectory As Boolean = False
    Private vDates As Boolean = False
    ''' <summary>
    ''' Matches any one of the characters &lt; &gt; : / \ | ? * " anywhere in the text, or text that
    ''' is empty or only whitespace. A match means the name is rejected.
    ''' </summary>
    Private RegexObj As New Regex("[<>:/\\|?*""]|^\s*$", RegexOptions.IgnoreCase)

    ' ===============================================================================================================================================================
    ' Form Methods ------------------------------------------------------------------------------------------------------------------------------------------------------
    ' ===============================================================================================================================================================

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dtpPlannedStartDate.Value = Date.Today
        ' Setting this value runs dtpPlannedEndDate_ValueChanged, so vDates already starts True
        ' for the one-day default.
        dtpPlannedEndDate.Value = Date.Today.AddDays(1)

        Dim xDoc As New XmlDocument
        ' With no resolver, the document cannot fetch external resources such as a DTD while it
        ' loads.
        xDoc.XmlResolver = Nothing
        ' The file name is appended directly, so strProjectTemplates must already end with a path
        ' separator.
        xDoc.Load(Connect.strProjectTemplates & "xmlMySchemas.xml")

        'Select the root node that holds the schemas
        Dim schemasRoot As XmlNode = xDoc.SelectSingleNode("MySchemas")
        'retrieve the name of each schema.

        For Each schemaNode As XmlNode In schemasRoot.ChildNodes
            ' Each child of MySchemas needs a Name attribute. If one lacks it, Item returns
            ' Nothing and reading Value throws, and nothing in the constructor catches that.
            cboProjectSchema.Items.Add(schemaNode.Attributes.Item("Name").Value)
        Next
    End Sub

    Private Sub btnCreateProject_Click(sender As Object, e As EventArgs) Handles btnCreateProject.Click
        Try
            ' Only the prefix is trimmed; the other text fields are stored exactly as typed.
            Connect.ProjectPrefixName = Trim(txtProjectPrefixName.Text)
            Connect.ProjectManager = txtProjectManager.Text
            Connect.ProjectSaveLocation = txtProjectSaveLocation.Text
            Connect.PlannedStartDate = dtpPlannedStartDate.Value
            Connect.PlannedEndDate = dtpPlannedEndDate.Value
            ' SelectedItem is Nothing when no type is chosen. The button is only enabled for index
            ' 0 or 1, so in the normal flow an item is set.
            Connect.ProjectType = cboProjectType.SelectedItem.ToString
            ' Text is read rather than SelectedItem, so this holds whatever the box shows, which
            ' may be empty.
            Connect.ProjectSchema = cboProjectSchema.Text
            Connect.ProjectDescription = txtProjectDescription.Text
        Catch ex As Exception
            ' Errors are reported through m_HandleError and not rethrown, so the form stays open.
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub txtProjectPrefixName_TextChanged(sender As Object, e As EventArgs) Handles txtProjectPrefixName.TextChanged
        Try
            ' A name holding any character from the class, or an empty or blank name, turns off the
            ' next field, so the entries unlock in order.
            If RegexObj.IsMatch(txtProjectPrefixName.Text) Then
                txtProjectManager.Enabled = False
                vRegEx = False
                ValidateForm()
            End If

            ' The match is run a second time, and exactly one of the two branches takes effect on
            ' each change.
            If Not RegexObj.IsMatch(txtProjectPrefixName.Text) Then
                txtProjectManager.Enabled = True
                vRegEx = True
                ValidateForm()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub txtProjectManager_TextChanged(sender As Object, e As EventArgs) Handles txtProjectManager.TextChanged
        Try
            ' At least two characters are needed. For example, "A" has length 1, so it locks the
            ' save location and clears the flag.
            If txtProjectManager.Text.Length > 1 Then
                txtProjectSaveLocation.Enabled = True
                vProjectManager = True
                ValidateForm()
            Else
                txtProjectSaveLocation.Enabled = False
                vProjectManager = False
                ValidateForm()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try


    End Sub

    Private Sub txtProjectSaveLocation_TextChanged(sender As Object, e As EventArgs) Handles txtProjectSaveLocation.TextChanged
        Try
            ' Relative text such as the placeholder resolves against the current directory. An
            ' empty or invalid path counts as missing.
            If System.IO.Directory.Exists(txtProjectSaveLocation.Text) Then
                dtpPlannedStartDate.Enabled = True
                vDirectory = True
                ValidateForm()
            Else
                dtpPlannedStartDate.Enabled = False
                vDirectory = False
                ValidateForm()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub dtpPlannedStartDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpPlannedStartDate.ValueChanged
        Try
            ' A start before today locks the end date picker and the create button; otherwise the
            ' end date is checked again against the new start.
            If dtpPlannedStartDate.Value >= Date.Today Then
                dtpPlannedEndDate.Enabled = True
                ' Calling the end-date handler directly updates vDates for the new start. For
                ' example, a start moved past the current end sets vDates False.
                dtpPlannedEndDate_ValueChanged(sender, e)
            Else
                dtpPlannedEndDate.Enabled = False
                vDates = False
                ValidateForm()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub dtpPlannedEndDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpPlannedEndDate.ValueChanged
        Try
            ' The comparison is strict and includes the time of day. A start and end that are both
            ' today at midnight fail.
            If dtpPlannedEndDate.Value > dtpPlannedStartDate.Value Then
                vDates = True
                ValidateForm()
            Else
                vDates = False
                ValidateForm()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub

    Private Sub txtProjectSaveLocation_MouseClick(sender As Object, e As MouseEventArgs) Handles txtProjectSaveLocation.MouseClick
        Try
            ' Clicking the text box opens the same folder dialog as btnFolder.
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Setting Text raises txtProjectSaveLocation_TextChanged, which checks that the
                ' folder exists and sets vDirectory.
                txtProjectSaveLocation.Text = FolderBrowserDialog1.SelectedPath.ToString()
            Else
                FolderBrowserDialog1.Dispose()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
        ' Runs whether or not a folder was chosen, so the button state is refreshed after a cancel
        ' too.
        ValidateForm()
    End Sub

    Public Sub ValidateForm()
        Try
            If vRegEx = True And vProjectManager = True And vDirectory = True And vDates = True Then
                ' Only the first two items in the type list are accepted. No selection (-1) or any
                ' later item keeps the button off even when every flag is True.
                If cboProjectType.SelectedIndex = 0 Or cboProjectType.SelectedIndex = 1 Then
                    btnCreateProject.Enabled = True
                Else
                    btnCreateProject.Enabled = False
                End If
            Else
                btnCreateProject.Enabled = False
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
    End Sub


    Private Sub cboProjectType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProjectType.SelectedIndexChanged
        ' The type choice gates no other field, so it only needs the button re-checked.
        ValidateForm()
    End Sub

    Private Sub btnFolder_Click(sender As Object, e As EventArgs) Handles btnFolder.Click
        Try
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtProjectSaveLocation.Text = FolderBrowserDialog1.SelectedPath.ToString()
            Else
                FolderBrowserDialog1.Dispose()
            End If
        Catch ex As Exception
            m_HandleError.HandleError("Error: " & ex.Message & ". Stack: " & ex.StackTrace)
        End Try
        ' Same flow as the text box click: the chosen path goes through the TextChanged check,
        ' then the button is re-evaluated.
        ValidateForm()
    End Sub
End Class
