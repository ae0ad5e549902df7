Imports System.IO
Imports System.Text

''' <summary>What the page does, run through the site that ./site.sh test starts (FTP server and database included).</summary>
Public Class PageTests

    ''' <summary>
    ''' "D" plus eight hex digits of a new GUID gives each test its own DoCode, so searches by
    ''' DoCode see only that test's documents in the shared database.
    ''' </summary>
    Private Shared Function NewDoCode() As String
        Return "D" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>A visitor on the editor of a new document saved with that subject.</summary>
    Private Shared Function WithSavedDocument(ByVal subject As String, Optional ByVal doCode As String = Nothing, Optional ByVal userCode As String = "U1", Optional ByVal shareType As String = "3") As SiteClient
        ' The visitor signs in through CheckSession's redirect and lands back on the editor.
        ' btnNewDoc opens an empty document, and btnSave posts the subject, "About " plus the
        ' subject, and the share type (3 being MyHospital).
        Dim visitor As SiteClient = SiteClient.SignedIn(userCode, If(doCode, NewDoCode()))
        visitor.Click("btnNewDoc")
        visitor.Submit("btnSave", "txtSubject", subject, "txtDescription", "About " & subject, "cmbSharedType", shareType)
        Return visitor
    End Function

    <Fact>
    Public Sub PageOpensSignedInOnTheListingWithTheAllowedFileTypesAndSize()
        ' The DoCode argument carries a second query parameter, so the URL ends
        ' ?DoCode=D42&Popup=1.
        Dim visitor As SiteClient = SiteClient.SignedIn("U1", "D42&Popup=1")
        Assert.Contains("id=""DivEduDocuments""", visitor.Html)
        Assert.Contains("id=""txtEduDocSearch""", visitor.Html)
        Assert.DoesNotContain("id=""divNewDocument""", visitor.Html)
        Assert.Contains("var DoCode = 'D42';", visitor.Html)
        Assert.Contains("var Popup = '1';", visitor.Html)
        Assert.Matches("<body>\s*<form ", visitor.Html)
        ' The labels stand in the attach form, which is hidden until Attach File: Page_Load keeps them in the view state.
        Dim viewState As String = Encoding.UTF8.GetString(Convert.FromBase64String(visitor.Field("__VIEWSTATE")))
        Assert.Contains("Allowed File Types are <b>jpg,jpeg,png,gif,mp4,mp3,pdf,ppt,pptx,doc,docx,txt,swf</b>", viewState)
        Assert.Contains("Allowed File Size is <b>10 Mb </b>", viewState)
    End Sub

    <Fact>
    Public Sub NewDocumentSavesThenUpdatesTheSameDocument()
        Dim visitor As SiteClient = WithSavedDocument("Asthma")
        Dim serialNo As String = visitor.Field("hidSerialNo")
        Assert.NotEqual("", serialNo)
        Assert.Contains("ShowSuccess();", visitor.Html)
        Assert.Contains("id=""btAttach""", visitor.Html)
        ' Saving again with hidSerialNo filled takes Save's update branch, so the serial number
        ' stays the same.
        visitor.Submit("btnSave", "txtSubject", "Asthma inhalers")
        Assert.Equal(serialNo, visitor.Field("hidSerialNo"))
        Assert.Equal("Asthma inhalers", visitor.Field("txtSubject"))
    End Sub

    ''' <summary>
    ''' The folder where the test site's FTP server keeps uploads; it is read directly to check
    ''' uploads and removals.
    ''' </summary>
    Private Shared ReadOnly FtpFolder As String = SiteClient.RepoPath("run", "ftp", "PatientEducation")

    ''' <summary>Attach File, then Add with a file of that name: the name the FTP server holds it under, if any.</summary>
    Private Shared Function AttachFile(ByVal visitor As SiteClient, ByVal fileName As String) As String
        visitor.Click("btAttach")
        visitor.PostBack(SiteClient.Pairs({"cmbDocType", "4"}, "btAdd", "Add"), fileName, "leaflet text")
        ' The lookup expects the stored name to start with the part before the first dot, then
        ' "_", so "leafletX.v2.pdf" is searched as "leafletX_*". SingleOrDefault gives Nothing
        ' when nothing was stored and throws if two files match.
        Return Directory.GetFiles(FtpFolder, fileName.Split("."c)(0) & "_*").Select(Function(f) Path.GetFileName(f)).SingleOrDefault()
    End Function

    Private Shared Sub AttachLink(ByVal visitor As SiteClient, ByVal link As String)
        visitor.Click("btAttach")
        ' Choosing value 3 of cmbDocCategory posts back before the link is typed into txtSource;
        ' cmbDocType 2 is Videos in FilesDto.FileTypes.
        visitor.Click("cmbDocCategory", "cmbDocCategory", "3")
        visitor.Submit("btAdd", "txtSource", link, "cmbDocType", "2")
    End Sub

    ''' <summary>Clicks the remove button of the grid row that shows that text.</summary>
    Private Shared Sub Remove(ByVal visitor As SiteClient, ByVal shown As String)
        ' The row is the last "<tr" before the first place the text appears, and its span id gives
        ' the grdFile_ctlNN prefix of that row.
        Dim before As String = visitor.Html.Substring(0, visitor.Html.IndexOf(shown))
        Dim row As String = Text.RegularExpressions.Regex.Match(before.Substring(before.LastIndexOf("<tr")), "<span id=""(grdFile_ctl\d+)_").Groups(1).Value
        ' Replacing "_" with "$" turns the client prefix into the UniqueID of the row's imgRemove
        ' button. An image button posts name.x and name.y, sent here as the click point 4,4.
        Dim button As String = row.Replace("_", "$") & "$imgRemove"
        visitor.PostBack(SiteClient.Pairs({button & ".y", "4"}, button & ".x", "4"))
    End Sub

    ''' <summary>The editor's document, opened on a new visit of the same page.</summary>
    Private Shared Function Reopened(ByVal editor As SiteClient) As SiteClient
        Dim visitor As New SiteClient
        ' A new client has no cookies, so it signs in again as U1. Stripping Root keeps the
        ' editor's path and query, DoCode included.
        visitor.Open(editor.Url.Substring(SiteClient.Root.Length))
        visitor.SignIn("U1")
        ' Posting btnFetchData with hidSerialNoDoc set to the editor's serial number loads that
        ' document into the new visitor's editor.
        visitor.Click("btnFetchData", "hidSerialNoDoc", editor.Field("hidSerialNo"))
        Return visitor
    End Function

    <Fact>
    Public Sub PageSendsTheSignedOutToSignInAndBack()
        Dim visitor As New SiteClient
        visitor.Open("EMR/PatientEducation.aspx?DoCode=D7")
        Assert.Contains("Login.aspx", visitor.Url)
        ' An empty user code signs nobody in, so the form with its UserCode field comes back.
        visitor.SignIn("")
        Assert.Contains("name=""UserCode""", visitor.Html)
        visitor.SignIn("U7")
        ' The ReturnUrl built from RawUrl brings the visitor back to the page with its DoCode.
        Assert.EndsWith("/EMR/PatientEducation.aspx?DoCode=D7", visitor.Url)
        Assert.Contains("id=""DivEduDocuments""", visitor.Html)
    End Sub

    <Fact>
    Public Sub SearchListsTheMatchingDocumentsOfTheDoCode()
        Dim doCode As String = NewDoCode()
        Dim measles As SiteClient = WithSavedDocument("Measles vaccine", doCode)
        Dim mumps As SiteClient = WithSavedDocument("Mumps", doCode)
        AttachLink(mumps, "https://example.org/mumps")
        ' U2's Private document also matches "Measles" but must stay out of U1's results.
        WithSavedDocument("Measles at home", doCode, "U2", "1")
        Dim search As String = "EMR/PatientEducationSearch.ashx?DoCode=" & doCode
        Dim serialNo As String = measles.Field("hidSerialNo")
        ' "EASLES" matches inside "Measles vaccine" regardless of case, and ShareType 3 leaves out
        ' the Private document.
        measles.Open(search & "&SearchText=EASLES&FileType=0&ShareType=3")
        Assert.Contains("data-serialno=""" & serialNo & """><b>Measles vaccine</b><br />About Measles vaccine", measles.Html)
        Assert.DoesNotContain("Mumps", measles.Html)
        ' Only Mumps has a Videos (2) attachment: the link attached above.
        measles.Open(search & "&SearchText=&FileType=2&ShareType=3")
        Assert.Contains("Mumps", measles.Html)
        Assert.DoesNotContain("Measles", measles.Html)
        ' The only Private (1) document belongs to U2, so U1's search finds nothing.
        measles.Open(search & "&SearchText=&FileType=0&ShareType=1")
        Assert.Contains("No documents found", measles.Html)
    End Sub

    <Fact>
    Public Sub OpenShowsTheSavedDocumentAndItsAttachments()
        Dim visitor As SiteClient = WithSavedDocument("Gout", shareType:="2")
        AttachLink(visitor, "https://example.org/gout")
        Dim opened As SiteClient = Reopened(visitor)
        Assert.Equal("Gout", opened.Field("txtSubject"))
        Assert.Equal("About Gout", opened.Field("txtDescription"))
        Assert.Equal("2", opened.Field("cmbSharedType"))
        Assert.Contains("https://example.org/gout", opened.Html)
        ' Save and Attach work on the opened document.
        opened.Submit("btnSave", "txtSubject", "Gout diet")
        AttachLink(opened, "https://example.org/gout-diet")
        Dim again As SiteClient = Reopened(visitor)
        Assert.Equal("Gout diet", again.Field("txtSubject"))
        Assert.Contains("https://example.org/gout-diet", again.Html)
    End Sub

    <Fact>
    Public Sub AttachFileUploadsItAndRefusesATypeOutsideTheList()
        Dim visitor As SiteClient = WithSavedDocument("Scabies")
        Dim name As String = "leaflet" & Guid.NewGuid().ToString("N")
        ' The name has two dots. The stored file is found by the part before the first dot, must
        ' still end in .pdf, and the reopened document lists name.pdf.
        Dim stored As String = AttachFile(visitor, name & ".v2.pdf")
        Assert.EndsWith(".pdf", stored)
        Assert.Equal("leaflet text", File.ReadAllText(Path.Combine(FtpFolder, stored)))
        Assert.Contains(">" & name & ".v2.pdf</span>", visitor.Html)
        Assert.Contains(name & ".pdf", Reopened(visitor).Html)

        Dim refused As String = "virus" & Guid.NewGuid().ToString("N")
        ' An .exe is outside the allowed list, so nothing reaches the FTP folder, the page warns,
        ' and the reopened document does not list it.
        Assert.Null(AttachFile(visitor, refused & ".exe"))
        Assert.Contains("ShowError('Warning','Uploaded file type is not allowed');", visitor.Html)
        Assert.DoesNotContain(refused, Reopened(visitor).Html)
    End Sub

    <Fact>
    Public Sub AttachEmbeddedSourceShowsItAndAnEmptyLinkAddsNothing()
        Dim visitor As SiteClient = WithSavedDocument("Rickets")
        ' An empty link leaves the attach form open (txtSource still present) and adds no Embedded
        ' Source row.
        AttachLink(visitor, "")
        Assert.Contains("id=""txtSource""", visitor.Html)
        Assert.DoesNotContain(">Embedded Source</span>", visitor.Html)
        visitor.Submit("btAdd", "txtSource", "https://example.org/rickets", "cmbDocType", "2")
        ' The pattern checks the grid columns in order: type name, attachment kind, then the link.
        Assert.Matches("Videos</span>\s*</td><td[^>]*>\s*<span[^>]*>Embedded Source</span>\s*</td><td[^>]*>\s*<span[^>]*>https://example.org/rickets", visitor.Html)
    End Sub

    <Fact>
    Public Sub RemoveDeletesAFileFromTheServerAndALinkFromTheDocument()
        Dim visitor As SiteClient = WithSavedDocument("Lice")
        Dim stored As String = AttachFile(visitor, "comb" & Guid.NewGuid().ToString("N") & ".pdf")
        AttachLink(visitor, "https://example.org/lice")
        Remove(visitor, "https://example.org/lice")
        ' The part of the stored name before "_" is the start of the uploaded name, which the grid
        ' row shows.
        Remove(visitor, stored.Split("_"c)(0))
        Assert.False(File.Exists(Path.Combine(FtpFolder, stored)))
        Dim opened As SiteClient = Reopened(visitor)
        Assert.DoesNotContain("example.org/lice", opened.Html)
        Assert.DoesNotContain(stored.Split("_"c)(0), opened.Html)
    End Sub

    <Fact>
    Public Sub RemovingAFileTheServerLacksIsLoggedShownAndKept()
        Dim visitor As SiteClient = WithSavedDocument("Warts")
        Dim stored As String = AttachFile(visitor, "cream" & Guid.NewGuid().ToString("N") & ".pdf")
        ' Deleting the stored file outside the page makes the page's own FTP delete fail.
        File.Delete(Path.Combine(FtpFolder, stored))
        Dim logFile As String = SiteClient.RepoPath("src", "App_Data", "PatientEducation.log")
        ' Recording the log's length before the removal lets the assertion look only at text
        ' written during it.
        Dim logged As Integer = If(File.Exists(logFile), File.ReadAllText(logFile).Length, 0)
        Remove(visitor, stored.Split("_"c)(0))
        Assert.Contains("ShowError('Error','Failed to delete File');", visitor.Html)
        Assert.Contains("Method : DeleteFtpFile", File.ReadAllText(logFile).Substring(logged))
        ' The attachment row stays in the database because its file could not be deleted.
        Assert.Contains(stored.Split("_"c)(0), Reopened(visitor).Html)
    End Sub

    <Fact>
    Public Sub CloseHidesTheAttachFormThenTheEditor()
        Dim visitor As SiteClient = WithSavedDocument("Mumps")
        visitor.Click("btAttach")
        Assert.Contains("id=""divAttach""", visitor.Html)
        visitor.Click("btCancel")
        ' Cancel removes the attach form but keeps the editor. Close then returns to the listing
        ' and emits a script that fires keyup on the search box.
        Assert.DoesNotContain("id=""divAttach""", visitor.Html)
        Assert.Contains("id=""divNewDocument""", visitor.Html)
        visitor.Click("btnCloseDoc")
        Assert.DoesNotContain("id=""divNewDocument""", visitor.Html)
        Assert.Contains("id=""DivEduDocuments""", visitor.Html)
        Assert.Contains("$('#txtEduDocSearch').keyup();", visitor.Html)
    End Sub
End Class
