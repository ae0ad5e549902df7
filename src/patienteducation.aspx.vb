Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Reflection

Partial Class EMR_PatientEducation
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Runs its setup only on the first request, because a postback keeps these control values. It
    ''' checks the session, then shows the upload limits. GetMaxRequestLength is read as kilobytes:
    ''' "4096" is over 1024, so it shows 4096/1024 = "4 Mb"; "512" shows "512 Kb". Val turns a
    ''' non-numeric value into 0, which falls into the Kb branch. Any failure is logged and reported
    ''' as a page-load error.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If Not (IsPostBack) Then
                Dim objGenFunction As New GenFunction
                Dim objappsettingsBLL As New AppsettingsBLL
                objGenFunction.CheckSession()

                ' The form must post as multipart so that FileUpload1 receives the file bytes when
                ' AddFile and SaveFile run later.
                Me.Page.Form.Enctype = "multipart/form-data"

                ' The attachment table stays hidden until a document has a serial number, either
                ' from a first save or from btnFetchData.
                tbAttachFile.Visible = False
                divAttachmentbutton.Visible = False

                hdnMaxFileSize.Value = objappsettingsBLL.GetMaxRequestLength
                If hdnMaxFileSize.Value <> "" Then
                    If Val(hdnMaxFileSize.Value) > 1024 Then
                        lblMaxFileSize.Text = "Allowed File Size is <b>" & Math.Round(Val(hdnMaxFileSize.Value) / 1024, 2) & " Mb </b>"
                    Else
                        lblMaxFileSize.Text = "Allowed File Size is <b>" & hdnMaxFileSize.Value & " Kb </b>"
                    End If
                End If

                Dim sFileTypes As String = objappsettingsBLL.GetDocumentFileTypes()

                ' If no file types are configured, the ViewState key is never set, and any later
                ' upload check in SaveFile will fail.
                If sFileTypes.Trim <> "" Then
                    lblAllowedTypes.Text = "Allowed File Types are <b>" & sFileTypes & "</b>"
                    ' The list is stored in upper case because SaveFile upper-cases the uploaded
                    ' file's extension before comparing it.
                    Me.ViewState("sFileTypes") = sFileTypes.ToUpper()
                End If
            End If
        Catch ex As Exception
            Dim objGenFile As New GenFunction
            ' Every handler on this page logs in the same format: method name, message and raw
            ' URL, plus the exception object.
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load page');")
        End Try
    End Sub

    ''' <summary>
    ''' Switches the page to a blank editor. Clearing both serial fields makes the next
    ''' SaveDocumentMaster create a new record instead of updating one. The attachment area stays
    ''' hidden until that first save.
    ''' </summary>
    Protected Sub btnNewDoc_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewDoc.ServerClick
        Try
            divDocumentsData.Visible = False
            divNewDocument.Visible = True
            btnSave.Visible = True
            btnCloseDoc.Visible = True
            tbAttachFile.Visible = False
            divAttachmentbutton.Visible = False
            txtEduDocSearch.Disabled = True
            cmbDocumentType.Enabled = False
            cmbShareTypes.Enabled = False
            txtSubject.Value = String.Empty
            txtDescription.Value = String.Empty
            hidSerialNo.Value = String.Empty
            hidSerialNoDoc.Value = String.Empty
            txtSubject.Focus()
        Catch ex As Exception
            Dim objGenFile As New GenFunction
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Builds the document record from the form, the DoCode query value and the session user code.
    ''' SerialNo is set only when hidSerialNo already holds one, so an empty field means a new
    ''' record. Returns False after logging if anything throws.
    ''' </summary>
    Private Function SaveDocumentMaster() As Boolean
        Try

            Dim dtFiles As New DataTable
            Dim objPatEducationBLL As New PatEducationBLL
            Dim objPatEducationDto As New PatEducationDto

            objPatEducationDto.Active = cmbStatus.SelectedValue
            objPatEducationDto.ShareType = cmbSharedType.SelectedValue
            objPatEducationDto.DoCode = Request("DoCode")
            objPatEducationDto.UserCode = Session("UserCode")
            objPatEducationDto.Subject = txtSubject.Value
            objPatEducationDto.Description = txtDescription.Value
            If hidSerialNo.Value <> "" Then objPatEducationDto.SerialNo = hidSerialNo.Value
            objPatEducationDto = objPatEducationBLL.Save(objPatEducationDto)
            ' For a new record, the serial returned by Save goes into both hidden fields. Later
            ' saves then update the same record, and btnSave_Click's LoadData call can find it.
            If hidSerialNo.Value = "" Then
                hidSerialNo.Value = objPatEducationDto.SerialNo
                hidSerialNoDoc.Value = objPatEducationDto.SerialNo
            End If

            ' Visibility doubles as a "first save" flag. Only the save that reveals the attachment
            ' area binds an empty grid. The empty table has the same six columns that LoadData,
            ' AddFile and grdFile_RowCommand build.
            If tbAttachFile.Visible = False Then
                tbAttachFile.Visible = True
                divAttachmentbutton.Visible = True
                dtFiles.Columns.Add("Type")
                dtFiles.Columns.Add("Attachment")
                dtFiles.Columns.Add("FileName")
                dtFiles.Columns.Add("FileSlno")
                dtFiles.Columns.Add("Docslno")
                dtFiles.Columns.Add("fullFielName")
                grdFile.DataSource = dtFiles
                grdFile.DataBind()
            End If
            RunScript("ShowSuccess();")
            Return True
        Catch ex As Exception
            Dim objGenFile As New GenFunction
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to save document');")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the attachment grid, and the header fields, from the database for one document
    ''' serial. A blank serial returns True and leaves the grid as it is. Returns False after
    ''' logging on any exception.
    ''' </summary>
    Private Function LoadData(ByVal SerialNo As String) As Boolean
        Try
            If SerialNo.Trim.Length = 0 Then
                Return True
            End If
            Dim objPatEducationBLL As New PatEducationBLL
            Dim dtFiles As New DataTable
            dtFiles.Columns.Add("Type")
            dtFiles.Columns.Add("Attachment")
            dtFiles.Columns.Add("FileName")
            dtFiles.Columns.Add("FileSlno")
            dtFiles.Columns.Add("Docslno")
            dtFiles.Columns.Add("fullFielName")
            Dim fullFielName As String = ""
            ' The query is narrowed by the DoCode query value and the serial. All share types and
            ' no file-type filter are passed, so every attachment of that document comes back.
            Dim TableDocuments As DataTable = objPatEducationBLL.LoadDocuments(Request("DoCode"), PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.None, SerialNo, "", 0)
            If Not IsNothing(TableDocuments) AndAlso TableDocuments.Rows.Count > 0 Then
                ' Subject, description and share type are taken from the first row only; every row
                ' of the result belongs to the same document.
                txtDescription.Value = TableDocuments.Rows(0).Item("Description")
                txtSubject.Value = TableDocuments.Rows(0).Item("Subject")
                cmbSharedType.SelectedValue = TableDocuments.Rows(0).Item("ShareType")
            End If
            If Not IsNothing(TableDocuments) Then
                For Each row As Object In TableDocuments.Rows
                    ' DBNull is tested first, so only a real value reaches the string test. Rows
                    ' with no file serial (a document without attachments) add nothing to the
                    ' grid.
                    Dim fileSlnoEmpty As Boolean = IsDBNull(row("FileSlno"))
                    If fileSlnoEmpty = False Then fileSlnoEmpty = String.IsNullOrEmpty(row("FileSlno"))
                    ' Removes the "_stamp" that FileUpload adds to the display name. For
                    ' "a_b_stamp.pdf", splitting on "_" gives a, b and "stamp.pdf". The loop
                    ' rejoins "a_b", and the text after the dot in the last part adds ".pdf". A
                    ' name with no "_" stays whole. Only the text between the first and second dot
                    ' of the last part is kept as the extension.
                    If row("fileName").ToString <> "" And fileSlnoEmpty = False Then
                        fullFielName = row("fileName").ToString
                        Dim FullfileNameSplit As String() = fullFielName.Split("_")
                        fullFielName = FullfileNameSplit(0)
                        For i As Integer = 1 To FullfileNameSplit.Length - 2
                            fullFielName = fullFielName & "_" & FullfileNameSplit(i)
                        Next
                        If FullfileNameSplit.Length > 1 Then
                            Dim fileExtnsn As String = FullfileNameSplit(FullfileNameSplit.Length - 1)
                            FullfileNameSplit = fileExtnsn.Split(".")
                            If FullfileNameSplit.Length > 1 Then
                                fullFielName = fullFielName & "." & FullfileNameSplit(1)
                            End If
                        End If

                        ' fullFielName keeps the stored name (with the stamp), which
                        ' grdFile_RowCommand uses to delete the FTP copy. FileName holds the
                        ' shortened display name.
                        dtFiles.Rows.Add(row("FileType"), row("DocType"), fullFielName, row("FileSlno"), row("Docslno"), row("fileName"))
                    ElseIf row("EmbedLink").ToString <> "" And fileSlnoEmpty = False Then
                        fullFielName = row("EmbedLink").ToString
                        dtFiles.Rows.Add(row("FileType"), row("DocType"), fullFielName, row("FileSlno"), row("Docslno"), row("fileName"))
                    End If
                Next
            End If
            grdFile.DataSource = dtFiles
            grdFile.DataBind()

            Return True
        Catch ex As Exception
            Dim objGenFile As New GenFunction
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to load data');")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Validates the posted file's extension, uploads the file through FileUpload, then records it.
    ''' The stored name comes from hidfileName, which FileUpload sets, so the upload must run before
    ''' the FilesDto is filled. The new file serial is left in fileslnoid for AddFile to read.
    ''' Returns False with no file, a disallowed type, a failed upload or an exception.
    ''' </summary>
    Private Function SaveFile() As Boolean
        Try
            Dim sFtpPath, sFilePath, fileName As String
            Dim objPatEducationBLL As New PatEducationBLL()
            Dim objSettingsBLL As New SettingsBLL()
            Dim objHospitalSettingsDto As New HospitalSettingsDto
            Dim objFilesDto As New FilesDto
            objHospitalSettingsDto = objSettingsBLL.GetHospitalSettings()
            Dim LMSUserName As String = objHospitalSettingsDto.FtpUserName
            Dim LMSPassword As String = objHospitalSettingsDto.FtpPassword
            ' Files go to a PatientEducation folder under the configured FTP path. They are staged
            ' first in a Documents folder next to the page's directory.
            sFtpPath = objHospitalSettingsDto.FtpImagePath + ("/PatientEducation/")
            sFilePath = Server.MapPath(".") & "\..\Documents\"

            If FileUpload1.HasFile Then
                fileName = FileUpload1.FileName
                Dim fileTypes() As String
                ' If Page_Load stored no type list, this value is Nothing, and the call throws
                ' into the Catch, which reports "Failed to save file".
                fileTypes = ViewState("sFileTypes").ToString().Split(",")
                ' Matches the upper-cased text after the last dot against each listed type after
                ' trimming. "report.pdf" gives "PDF", which matches "PDF" in a list such as "PDF,
                ' DOC". A name with no dot compares the whole name.
                Dim csFileTypes = From type In fileTypes
                              Where (type.Trim = fileName.Substring(fileName.LastIndexOf(".") + 1).ToUpper.Trim And type <> "")
                              Select type
                ' FirstOrDefault gives Nothing when no type matches, and in VB Nothing = "" is
                ' True, so an empty match counts as rejected.
                If csFileTypes.FirstOrDefault = "" Then
                    RunScript("ShowError('Warning','Uploaded file type is not allowed');")
                    Return False
                Else
                    If (FileUpload(LMSUserName, LMSPassword, fileName, sFilePath, sFtpPath) = True) Then
                        objFilesDto.FileName = hidfileName.Value
                        objFilesDto.FileType = cmbDocType.SelectedValue
                        objFilesDto.Link = txtSource.Value
                        objFilesDto.UserCode = Session("UserCode")
                        objFilesDto.Description = txtFileDescription.Value
                        fileslnoid.Value = objPatEducationBLL.SaveFile(objFilesDto, hidSerialNo.Value)
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Dim objGenFile As New GenFunction
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to save file');")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the stored name from the text before the first dot, "_", a ddMMyyyyHHmmss stamp and
    ''' the last extension. For example, "my.report.pdf" becomes "my_&lt;stamp&gt;.pdf". It saves
    ''' the file locally, pushes it to FTP with the given credentials, and returns False after
    ''' logging on any failure.
    ''' </summary>
    Private Function FileUpload(ByVal FtpUserName As String, ByVal FtpPassword As String, ByVal FileName As String, ByVal sFilePath As String, ByVal sFtpPath As String) As Boolean
        Try
            Dim savefilename() As String = FileName.Split(".")
            Dim fileLength = savefilename.Length
            Dim savefile As String = savefilename(0) & "_" & Date.Now.ToString("ddMMyyyyHHmmss")
            If fileLength > 1 Then savefile = savefile & "." & savefilename(fileLength - 1)
            ' Set before anything can fail, so SaveFile and AddFile always read the name chosen
            ' for this request.
            hidfileName.Value = savefile
            FileUpload1.SaveAs(sFilePath & savefile)
            Try
                My.Computer.Network.UploadFile(sFilePath & savefile, sFtpPath & savefile, FtpUserName, FtpPassword)
            Finally
                ' The local staged copy is removed whether or not the FTP upload succeeded. An
                ' upload exception still reaches the outer Catch, which returns False.
                System.IO.File.Delete(sFilePath & savefile)
            End Try
            Return True
        Catch ex As Exception
            Dim objGenFile As New GenFunction
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to upload File');")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends an FTP delete for ftpUrl + "/" + FileName. It returns True only for a FileActionOK
    ''' status. An error status makes GetResponse throw, which is logged and returns False.
    ''' </summary>
    Private Function DeleteFtpFile(ByVal ftpUrl As String, ByVal UserName As String, ByVal Password As String, ByVal FileName As String) As Boolean
        Try
            'Create FTP Request
            Dim request = DirectCast(System.Net.WebRequest.Create(ftpUrl & "/" & FileName), System.Net.FtpWebRequest)
            request.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
            request.Credentials = New System.Net.NetworkCredential(UserName, Password)

            Using response = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)

                If response.StatusCode = System.Net.FtpStatusCode.FileActionOK Then
                    Return True
                Else
                    Return False
                End If
            End Using

        Catch ex As Exception
            Dim objGenFile As New GenFunction
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to delete File');")
            Return False
        End Try
    End Function
    Protected Sub btAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btAdd.Click
        AddFile()
    End Sub
    ''' <summary>
    ''' A grid keeps no data source across postbacks, so the current rows are first read back from
    ''' the rendered controls. Then one new attachment is appended and everything is rebound.
    ''' Returns False when the file branch's SaveFile fails, leaving the grid unrebound.
    ''' </summary>
    Private Function AddFile() As Boolean
        Dim dtFiles As New DataTable
        Dim objPatEducationBLL As New PatEducationBLL
        Dim objFilesDto As New FilesDto
        Dim dr As DataRow
        Dim fileSlno As String

        Try
            dtFiles.Columns.Add("Type")
            dtFiles.Columns.Add("Attachment")
            dtFiles.Columns.Add("FileName")
            dtFiles.Columns.Add("FileSlno")
            dtFiles.Columns.Add("Docslno")
            dtFiles.Columns.Add("fullFielName")
            With grdFile
                For i As Integer = 0 To grdFile.Rows.Count - 1
                    dr = dtFiles.NewRow

                    dr("Type") = CType(.Rows(i).FindControl("lblType"), Label).Text
                    dr("Attachment") = CType(.Rows(i).FindControl("lblAttachment"), Label).Text
                    dr("FileName") = CType(.Rows(i).FindControl("lblFileName"), Label).Text
                    ' Each row's file serial lives in the remove button's CommandArgument.
                    ' grdFile_RowCommand matches against this same value.
                    dr("FileSlno") = CType(.Rows(i).FindControl("imgRemove"), ImageButton).CommandArgument
                    dr("Docslno") = CType(.Rows(i).FindControl("hidDocslno"), HtmlInputHidden).Value
                    dr("fullFielName") = CType(.Rows(i).FindControl("hidFileName"), HtmlInputHidden).Value
                    dtFiles.Rows.Add(dr)

                Next
            End With
            dr = dtFiles.NewRow
            ' Index 1 is the link category, the same index at which
            ' cmbDocCategory_SelectedIndexChanged shows trLink. A link is saved directly with an
            ' empty file name. An empty link adds nothing, but the existing rows are still
            ' rebound.
            If cmbDocCategory.SelectedIndex = 1 Then
                If txtSource.Value <> String.Empty Then
                    objFilesDto.FileType = cmbDocType.SelectedValue
                    objFilesDto.FileName = ""
                    objFilesDto.Link = txtSource.Value
                    objFilesDto.UserCode = Session("UserCode")
                    objFilesDto.Description = txtFileDescription.Value
                    fileSlno = objPatEducationBLL.SaveFile(objFilesDto, hidSerialNo.Value)
                    dr("Type") = cmbDocType.SelectedItem.Text
                    dr("FileName") = txtSource.Value
                    dr("Attachment") = cmbDocCategory.SelectedItem.Text
                    dr("FileSlno") = fileSlno
                    dr("Docslno") = hidSerialNo.Value
                    dr("fullFielName") = ""
                    dtFiles.Rows.Add(dr)
                    txtFileDescription.Value = String.Empty
                    txtSource.Value = String.Empty
                    divAttach.Visible = False
                End If
            Else
                ' The file branch relies on SaveFile having filled fileslnoid and hidfileName. The
                ' row is added only when a file was posted.
                If (SaveFile() = True) Then
                    dr("Type") = cmbDocType.SelectedItem.Text
                    dr("Attachment") = cmbDocCategory.SelectedItem.Text
                    dr("FileSlno") = fileslnoid.Value
                    dr("Docslno") = hidSerialNo.Value
                    dr("fullFielName") = hidfileName.Value
                    If FileUpload1.HasFile Then
                        dr("FileName") = FileUpload1.FileName
                        dtFiles.Rows.Add(dr)
                        txtFileDescription.Value = String.Empty
                        divAttach.Visible = False
                    End If

                Else
                    Return False
                End If

            End If


            dtFiles.AcceptChanges()
            grdFile.DataSource = dtFiles
            grdFile.DataBind()
            Return True
        Catch ex As Exception
            Dim objGenFile As New GenFunction
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Add File');")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Saves first, so a new record's serial is already in hidSerialNoDoc when LoadData reloads the
    ''' grid and fields. The reload runs even if the save failed.
    ''' </summary>
    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveDocumentMaster()
        LoadData(hidSerialNoDoc.Value)
    End Sub

    ''' <summary>
    ''' Index 0 shows the file input and index 1 shows the link box. The grid is then rebound from
    ''' the database so its rows survive this postback.
    ''' </summary>
    Protected Sub cmbDocCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDocCategory.SelectedIndexChanged
        If cmbDocCategory.SelectedIndex = 0 Then
            trFile.Visible = True
            trLink.Visible = False

        ElseIf cmbDocCategory.SelectedIndex = 1 Then
            trLink.Visible = True
            trFile.Visible = False
        End If
        LoadData(hidSerialNoDoc.Value)
    End Sub

    ''' <summary>
    ''' Leaves the editor and returns to the list. Clearing hidSerialNo means a later save starts a
    ''' new record. The client keyup call re-runs the list search so it shows current data.
    ''' </summary>
    Protected Sub btnCloseDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseDoc.Click
        divNewDocument.Visible = False
        btnSave.Visible = False
        btnCloseDoc.Visible = False
        divDocumentsData.Visible = True
        hidSerialNo.Value = String.Empty
        txtDescription.Value = String.Empty
        txtSource.Value = String.Empty
        txtSubject.Value = String.Empty
        txtFileDescription.Value = String.Empty
        Dim Script As String = " $('#txtEduDocSearch').keyup();"
        RunScript(Script)
        txtEduDocSearch.Disabled = False
        cmbDocumentType.Enabled = True
        cmbShareTypes.Enabled = True
        txtEduDocSearch.Focus()
    End Sub

    ''' <summary>
    ''' Each registration needs its own key, or a second script in the same request would be
    ''' dropped. The key is the current second plus a random number from Rnd.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String)
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Opens the attach panel reset to the file category and the first document type. It reloads
    ''' the grid from the database so existing attachments stay listed.
    ''' </summary>
    Protected Sub btAttach_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btAttach.Click
        divAttach.Visible = True
        cmbDocType.SelectedIndex = 0
        cmbDocCategory.SelectedIndex = 0
        txtSource.Value = String.Empty
        txtFileDescription.Value = String.Empty
        trLink.Visible = False
        trFile.Visible = True
        LoadData(hidSerialNoDoc.Value)
    End Sub

    ''' <summary>
    ''' Hides and resets the attach panel, then reloads the grid from the database.
    ''' </summary>
    Protected Sub btCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btCancel.Click
        divAttach.Visible = False
        cmbDocType.SelectedIndex = 0
        cmbDocCategory.SelectedIndex = 0
        txtFileDescription.Value = String.Empty
        txtSource.Value = String.Empty
        LoadData(hidSerialNoDoc.Value)
    End Sub

    ''' <summary>
    ''' Removes one attachment. A row matches when both its file serial and its document serial
    ''' equal the clicked row's. Every other row is copied into a new table, which becomes the
    ''' grid's data.
    ''' </summary>
    Protected Sub grdFile_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles grdFile.RowCommand
        Dim dtFiles As New DataTable
        Dim objhospitalsettingsDto As New HospitalSettingsDto
        Dim objPatEducationBLL As New PatEducationBLL
        Dim objSettingsBLL As New SettingsBLL()
        Dim dr As DataRow, fileSlno As String, Status As Boolean = False
        Try
            If e.CommandName = "Remove" Then
                dtFiles.Columns.Add("Type")
                dtFiles.Columns.Add("Attachment")
                dtFiles.Columns.Add("FileName")
                dtFiles.Columns.Add("FileSlno")
                dtFiles.Columns.Add("Docslno")
                dtFiles.Columns.Add("fullFielName")
                Dim row As GridViewRow = e.CommandSource.NamingContainer
                Dim slno As String = CType(row.FindControl("hidDocslno"), HtmlInputHidden).Value
                Dim ctName As HtmlInputHidden = CType(row.FindControl("hidFileName"), HtmlInputHidden)
                Dim ctDocslno As HtmlInputHidden
                Dim filePath As String
                With grdFile
                    For i As Integer = 0 To grdFile.Rows.Count - 1
                        fileSlno = CType(.Rows(i).FindControl("imgRemove"), ImageButton).CommandArgument
                        ctDocslno = CType(.Rows(i).FindControl("hidDocslno"), HtmlInputHidden)

                        If e.CommandArgument = fileSlno And ctDocslno.Value = slno Then
                            ' A "File" attachment is deleted from FTP first, and its database
                            ' record is removed only if that succeeds. A link has only a database
                            ' record, so it is deleted directly.
                            If CType(row.FindControl("lblAttachment"), Label).Text = "File" Then
                                objhospitalsettingsDto = objSettingsBLL.GetHospitalSettings()
                                filePath = objhospitalsettingsDto.FtpImagePath + ("/PatientEducation/")
                                Status = DeleteFtpFile(filePath, objhospitalsettingsDto.FtpUserName, objhospitalsettingsDto.FtpPassword, ctName.Value)
                                If Status = True Then
                                    objPatEducationBLL.DeleteFile(slno, fileSlno)
                                End If
                            Else
                                objPatEducationBLL.DeleteFile(slno, fileSlno)
                                Status = True
                            End If
                        Else
                            dr = dtFiles.NewRow
                            dr("Type") = CType(.Rows(i).FindControl("lblType"), Label).Text
                            dr("Attachment") = CType(.Rows(i).FindControl("lblAttachment"), Label).Text
                            dr("FileName") = CType(.Rows(i).FindControl("lblFileName"), Label).Text
                            dr("FileSlno") = fileSlno
                            dr("fullFielName") = CType(.Rows(i).FindControl("hidFileName"), HtmlInputHidden).Value
                            dr("Docslno") = CType(.Rows(i).FindControl("hidDocslno"), HtmlInputHidden).Value
                            dtFiles.Rows.Add(dr)
                        End If
                    Next
                End With
                ' The grid is rebound only after a successful delete, so a failed FTP delete
                ' leaves the displayed rows unchanged.
                If Status = True Then
                    grdFile.DataSource = dtFiles
                    grdFile.DataBind()
                End If
            End If
        Catch ex As Exception
            Dim objGenfile As New GenFunction
            objGenfile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to remove file');")
        End Try
    End Sub

    ''' <summary>
    ''' Moves the header row into a thead section of the rendered table; other rows keep the default
    ''' section.
    ''' </summary>
    Protected Sub grdFile_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles grdFile.RowDataBound
        Try
            If e.Row.RowType = DataControlRowType.Header Then
                e.Row.TableSection = TableRowSection.TableHeader
            End If
        Catch ex As Exception
            Dim objGenfile As New GenFunction
            objGenfile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Opens an existing document, the one whose serial is in hidSerialNoDoc. Copying that serial
    ''' into hidSerialNo makes btnSave_Click update it rather than create a new one. The attachment
    ''' area is shown at once because the document already exists.
    ''' </summary>
    Protected Sub btnFetchData_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFetchData.ServerClick
        Try
            divDocumentsData.Visible = False
            divNewDocument.Visible = True
            btnSave.Visible = True
            btnCloseDoc.Visible = True
            txtEduDocSearch.Disabled = True
            cmbDocumentType.Enabled = False
            cmbShareTypes.Enabled = False
            tbAttachFile.Visible = True
            divAttachmentbutton.Visible = True
            hidSerialNo.Value = hidSerialNoDoc.Value
            LoadData(hidSerialNoDoc.Value)
        Catch ex As Exception
            Dim objGenFile As New GenFunction
            objGenFile.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub


End Class
