' Holds the shared state for setting up a new project: fixed paths to map and document templates,
' an empty or "*" string kept for each document, process and activity, and the names of project
' subfolders. Every path is built by joining Connect.strProjectTemplates, pLang and a fixed
' relative path and file name, so each path depends on those two values as they stand when the
' initializer runs. Every field except pLang is declared with Dim and is therefore private to
' NewProject, while pLang is Public and can be changed from outside. Fields without an initializer
' start as Nothing, and the rest start as "" or "*".
Partial Module NewProject

    ''' <summary>
    ''' One Dim with a single As String makes all six String. Having no initializer, each holds
    ''' Nothing until it is assigned. Joining one with &amp; still works, because &amp; treats
    ''' Nothing as "", but calling a String member such as Length on it first throws
    ''' NullReferenceException.
    ''' </summary>
    Dim pathExecutionDesktopBM, PathDocumentDesktopBM, pathOrgChartBM, pathProjectReportBM, pathHealthCheckBM, pathProjectDashboardBM As String
    ''' <summary>
    ''' Starts as Nothing rather than "". VB's = treats Nothing and "" as equal, but BookMark.Length
    ''' would throw until a value is assigned.
    ''' </summary>
    Dim BookMark As String
    'Pfade sollen aus Settings übernommen werden.

    Public pLang As String = "DE"
    ''' <summary>
    ''' These paths are built when the module is first used and again at the start of each
    ''' CreateNewProject, from pLang and Connect.strProjectTemplates as they are at that moment.
    ''' pLang must stay declared above this block, because field initializers run in
    ''' order. If it were declared below, pLang would still be Nothing here and the language folder
    ''' would drop out of every path. strProjectTemplates needs a trailing backslash, since pLang
    ''' follows it directly: "C:\T\" gives "C:\T\DE\Map Templates\Dashboards\Health Check.mmap".
    ''' </summary>
    Dim pathExecutionDesktop As String = Connect.strProjectTemplates & pLang & "\Map Templates\Dashboards\Cockpit der Ausführung.mmap"
    ''' <summary>
    ''' Like the line above, each dashboard path differs only in its German file name, which must
    ''' match the file under the language folder exactly, spaces included.
    ''' </summary>
    Dim pathDocumentDesktop As String = Connect.strProjectTemplates & pLang & "\Map Templates\Dashboards\Cockpit des Dokumente.mmap"
    Dim pathOrgChart As String = Connect.strProjectTemplates & pLang & "\Map Templates\Dashboards\Cockpit des Projektorganisation.mmap"
    Dim pathProjectReport As String = Connect.strProjectTemplates & pLang & "\Map Templates\Dashboards\Projektebericht.mmap"
    Dim pathHealthCheck As String = Connect.strProjectTemplates & pLang & "\Map Templates\Dashboards\Health Check.mmap"
    Dim pathProjectDashboard As String = Connect.strProjectTemplates & pLang & "\Map Templates\Dashboards\Cockpit des Projekts.mmap"

    '** Define template paths for Documents **
    Dim dA1 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Nutzenrevisionsplan.doc"
    ''' <summary>
    ''' The numbers in these names skip values: there is no dA3, dA5, dA9, dA10, dA11, dA13, dA15 or
    ''' dA17, and two names use X. The declaration order is not numeric either, so refer to each
    ''' field by its exact name.
    ''' </summary>
    Dim dA2 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Business Case.doc"
    Dim dA4 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Kommunikationsmanagementstrategie.doc"
    Dim dA6 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Konfigurationsmanagementsstrategie.doc"
    Dim dA7 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Projekttagebuch.doc"
    Dim dA16 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Plan.doc"
    Dim dA21 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Produktbeschreibung des Projektendprodukts.doc"
    Dim dA19 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Projektbeschreibung.doc"
    Dim dA20 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Projektleitdokumentation.doc"
    ''' <summary>
    ''' File names with umlauts such as ä and ü must match the names on disk character for
    ''' character. Spelling ä as ae would point at a different file.
    ''' </summary>
    Dim dA22 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Qualitätsmanagementstrategie.doc"
    Dim dA24 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Risikomanagementstrategie.doc"
    ''' <summary>
    ''' From here on the templates are .xls workbooks rather than .doc documents. Nothing in these
    ''' initializers checks that a file exists, so a wrong name is not detected here.
    ''' </summary>
    Dim dA12 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Register offener Punkte.xls"
    Dim dA14 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Erfahrungsprotokoll.xls"
    Dim dA23 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Qualitätsregister.xls"
    Dim dA25 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Risikoregister.xls"
    Dim dAX1 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Projektlösungsansatz.doc"
    Dim dAX2 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Empfehlungen für Folgeaktionen.doc"
    Dim dA8 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Projektabschlussbericht.doc"
    Dim dA18 As String = Connect.strProjectTemplates & pLang & "\Document Templates\Core Templates\Produktstatusauskunft.doc"

    ''' <summary>
    ''' One empty string for each of the 19 document paths above, in the same order. Unlike the six
    ''' fields declared near the top, these start as "" rather than Nothing.
    ''' </summary>
    Dim dA1bm As String = ""
    Dim dA2bm As String = ""
    Dim dA4bm As String = ""
    Dim dA6bm As String = ""
    Dim dA7bm As String = ""
    Dim dA16bm As String = ""
    Dim dA21bm As String = ""
    Dim dA19bm As String = ""
    Dim dA20bm As String = ""
    Dim dA22bm As String = ""
    Dim dA24bm As String = ""
    Dim dA12bm As String = ""
    Dim dA14bm As String = ""
    Dim dA23bm As String = ""
    Dim dA25bm As String = ""
    Dim dAX1bm As String = ""
    Dim dAX2bm As String = ""
    Dim dA8bm As String = ""
    Dim dA18bm As String = ""

    ''' <summary>
    ''' The same 19 document names again, initialized to "*" instead of "". A test for an empty
    ''' value will therefore not find any of these fields empty.
    ''' </summary>
    Dim dA1ug As String = "*"
    Dim dA2ug As String = "*"
    Dim dA4ug As String = "*"
    Dim dA6ug As String = "*"
    Dim dA7ug As String = "*"
    Dim dA16ug As String = "*"
    Dim dA21ug As String = "*"
    Dim dA19ug As String = "*"
    Dim dA20ug As String = "*"
    Dim dA22ug As String = "*"
    Dim dA24ug As String = "*"
    Dim dA12ug As String = "*"
    Dim dA14ug As String = "*"
    Dim dA23ug As String = "*"
    Dim dA25ug As String = "*"
    Dim dAX1ug As String = "*"
    Dim dAX2ug As String = "*"
    Dim dA8ug As String = "*"
    Dim dA18ug As String = "*"

    ''' <summary>
    ''' These seven Process fields and the activity fields below share the same "*" default and have
    ''' no matching path field in this module.
    ''' </summary>
    Dim Process1ug As String = "*"
    Dim Process2ug As String = "*"
    Dim Process3ug As String = "*"
    Dim Process4ug As String = "*"
    Dim Process5ug As String = "*"
    Dim Process6ug As String = "*"
    Dim Process7ug As String = "*"

    ''' <summary>
    ''' Numbered 1 through 40 with no gaps, unlike the document fields.
    ''' </summary>
    Dim activity1ug As String = "*"
    Dim activity2ug As String = "*"
    Dim activity3ug As String = "*"
    Dim activity4ug As String = "*"
    Dim activity5ug As String = "*"
    Dim activity6ug As String = "*"
    Dim activity7ug As String = "*"
    Dim activity8ug As String = "*"
    Dim activity9ug As String = "*"
    Dim activity10ug As String = "*"
    Dim activity11ug As String = "*"
    Dim activity12ug As String = "*"
    Dim activity13ug As String = "*"
    Dim activity14ug As String = "*"
    Dim activity15ug As String = "*"
    Dim activity16ug As String = "*"
    Dim activity17ug As String = "*"
    Dim activity18ug As String = "*"
    Dim activity19ug As String = "*"
    Dim activity20ug As String = "*"
    Dim activity21ug As String = "*"
    Dim activity22ug As String = "*"
    Dim activity23ug As String = "*"
    Dim activity24ug As String = "*"
    Dim activity25ug As String = "*"
    Dim activity26ug As String = "*"
    Dim activity27ug As String = "*"
    Dim activity28ug As String = "*"
    Dim activity29ug As String = "*"
    Dim activity30ug As String = "*"
    Dim activity31ug As String = "*"
    Dim activity32ug As String = "*"
    Dim activity33ug As String = "*"
    Dim activity34ug As String = "*"
    Dim activity35ug As String = "*"
    Dim activity36ug As String = "*"
    Dim activity37ug As String = "*"
    Dim activity38ug As String = "*"
    Dim activity39ug As String = "*"
    Dim activity40ug As String = "*"

    'Org Chart Bookmarks
    Dim dA1og As String = ""
    Dim dA2og As String = ""
    Dim dA4og As String = ""
    Dim dA6og As String = ""
    Dim dA7og As String = ""
    Dim dA16og As String = ""
    Dim dA21og As String = ""
    Dim dA19og As String = ""
    Dim dA20og As String = ""
    Dim dA22og As String = ""
    Dim dA24og As String = ""
    Dim dA12og As String = ""
    Dim dA14og As String = ""
    Dim dA23og As String = ""
    Dim dA25og As String = ""
    Dim dAX1og As String = ""
    Dim dAX2og As String = ""
    Dim dA8og As String = ""
    Dim dA18og As String = ""

    ''' <summary>
    ''' The Process and activity fields here start as "*", while the document fields just above
    ''' start as "". Among the ug fields, by contrast, every group starts as "*".
    ''' </summary>
    Dim Process1og As String = "*"
    Dim Process2og As String = "*"
    Dim Process3og As String = "*"
    Dim Process4og As String = "*"
    Dim Process5og As String = "*"
    Dim Process6og As String = "*"
    Dim Process7og As String = "*"

    Dim activity1og As String = "*"
    Dim activity2og As String = "*"
    Dim activity3og As String = "*"
    Dim activity4og As String = "*"
    Dim activity5og As String = "*"
    Dim activity6og As String = "*"
    Dim activity7og As String = "*"
    Dim activity8og As String = "*"
    Dim activity9og As String = "*"
    Dim activity10og As String = "*"
    Dim activity11og As String = "*"
    Dim activity12og As String = "*"
    Dim activity13og As String = "*"
    Dim activity14og As String = "*"
    Dim activity15og As String = "*"
    Dim activity16og As String = "*"
    Dim activity17og As String = "*"
    Dim activity18og As String = "*"
    Dim activity19og As String = "*"
    Dim activity20og As String = "*"
    Dim activity21og As String = "*"
    Dim activity22og As String = "*"
    Dim activity23og As String = "*"
    Dim activity24og As String = "*"
    Dim activity25og As String = "*"
    Dim activity26og As String = "*"
    Dim activity27og As String = "*"
    Dim activity28og As String = "*"
    Dim activity29og As String = "*"
    Dim activity30og As String = "*"
    Dim activity31og As String = "*"
    Dim activity32og As String = "*"
    Dim activity33og As String = "*"
    Dim activity34og As String = "*"
    Dim activity35og As String = "*"
    Dim activity36og As String = "*"
    Dim activity37og As String = "*"
    Dim activity38og As String = "*"
    Dim activity39og As String = "*"
    Dim activity40og As String = "*"

    ''' <summary>
    ''' Each subfolder name starts and ends with a backslash. Joined to a folder path without a
    ''' trailing backslash and then a file name, "C:\P" &amp; pBaseline &amp; "x.doc" gives
    ''' "C:\P\Baselines\x.doc". A folder path that already ends in \ yields a doubled backslash.
    ''' </summary>
    Dim pBaseline As String = "\Baselines\"
    Dim pReports As String = "\Berichte\"
    Dim pRecords As String = "\Aufzeichnungen\"
    ''' <summary>
    ''' Spelled with ae rather than ä, unlike several template file names above.
    ''' </summary>
    Dim pStagePlans As String = "\Phasenplaene\"
    ''' <summary>
    ''' Stays "" until it is assigned. Joining it with pReports as it stands gives "\Berichte\",
    ''' which Windows resolves from the root of the current drive.
    ''' </summary>
    Dim folderPath As String = ""
End Module
