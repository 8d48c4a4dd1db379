' Partial form class that loads a clicked patient row into the entry controls and also covers
' input checks, the disease checklist, photo path selection, form reset and patient deletion. A
' grid click loads patientId, imageCell, ImagePath and the report filter Gs_SelectionFormula.
' Later actions read that state: the delete uses patientId and imageCell, and the print buttons
' use the filter. cmdUpload_Click only works out where the chosen photo should live and stores
' that path in ImagePath. clearME puts all of this state and the search controls back to new-entry
' defaults, and the delete calls it when it finishes.
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the clicked row by fixed column positions and switches printing from the
    ''' list to the single patient. Each combo gets a numeric id: a DBNull cell becomes 0 before
    ''' Val, so SelectCombo receives 0 for a missing title, doctor and so on.
    ''' </summary>
    Private Sub gridPatient_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatient.CellClick
        cmdPriList.Enabled = False
        cmdPriPatient.Enabled = True
        Try
            With gridPatient
                ' The row comes from CurrentCell rather than e.RowIndex, so a click on the header
                ' row (index -1) still loads whichever row is current.
                Dim i As Short = .CurrentCell.RowIndex
                patientId = .Rows(i).Cells(0).Value.ToString
                SelectCombo(cmbTitle, Val(IIf(IsDBNull(.Rows(i).Cells(11).Value), 0, (.Rows(i).Cells(11).Value))), "")
                txtFirstname.Text = (.Rows(i).Cells(8).Value.ToString)
                txtLastName.Text = (.Rows(i).Cells(10).Value.ToString)
                txtMI.Text = (.Rows(i).Cells(9).Value.ToString)
                txtFile.Text = (.Rows(i).Cells(1).Value.ToString)
                txtPhone.Text = (.Rows(i).Cells(4).Value.ToString)
                txtFax.Text = (.Rows(i).Cells(12).Value.ToString)
                txtMobile.Text = (.Rows(i).Cells(5).Value.ToString)
                SelectCombo(cmbSex, Val(IIf(IsDBNull(.Rows(i).Cells(13).Value), 0, (.Rows(i).Cells(13).Value))), "")
                SelectCombo(cmbDoctor, Val(IIf(IsDBNull(.Rows(i).Cells(14).Value), 0, (.Rows(i).Cells(14).Value))), "")
                SelectCombo(cmbReferral, Val(IIf(IsDBNull(.Rows(i).Cells(27).Value), 0, (.Rows(i).Cells(27).Value))), "")
                ' The cell text is converted implicitly to a Date. A value that cannot convert
                ' throws and jumps to Catch, which leaves the address, email and later fields
                ' unchanged.
                dtpBirth.Value = (.Rows(i).Cells(16).Value.ToString)
                txtAddress1.Text = (.Rows(i).Cells(17).Value.ToString)
                txtAddress2.Text = (.Rows(i).Cells(18).Value.ToString)
                txtZip.Text = (.Rows(i).Cells(19).Value.ToString)
                txtCity.Text = (.Rows(i).Cells(20).Value.ToString)
                txtState.Text = (.Rows(i).Cells(21).Value.ToString)
                SelectCombo(cmbCountry, Val(IIf(IsDBNull(.Rows(i).Cells(22).Value), 0, (.Rows(i).Cells(22).Value))), "")
                SelectCombo(cmbNationality, Val(IIf(IsDBNull(.Rows(i).Cells(23).Value), 0, (.Rows(i).Cells(23).Value))), "")
                txtEmail.Text = (.Rows(i).Cells(24).Value.ToString)
                SelectCombo(cmbInsurance, Val(IIf(IsDBNull(.Rows(i).Cells(25).Value), 0, (.Rows(i).Cells(25).Value))), "")
                txtInsurance.Text = (.Rows(i).Cells(26).Value.ToString)
                SelectCombo(cmbGroup, Val(IIf(IsDBNull(.Rows(i).Cells(28).Value), 0, (.Rows(i).Cells(28).Value))), "")
                txtMedication.Text = (.Rows(i).Cells(29).Value.ToString)
                SelectCombo(cmbGenitic, Val(IIf(IsDBNull(.Rows(i).Cells(30).Value), 0, (.Rows(i).Cells(30).Value))), "")
                txtNotes.Text = (.Rows(i).Cells(33).Value.ToString)
                SelectCombo(cmbmarital, Val(IIf(IsDBNull(.Rows(i).Cells(42).Value), 0, (.Rows(i).Cells(42).Value))), "")

                ' A DBNull here gives 0, so the "0" checks below turn both missing values into
                ' blanks; a stored literal "0" is blanked too.
                txtemployeer.Text = IIf(IsDBNull(.Rows(i).Cells(43).Value), 0, (.Rows(i).Cells(43).Value))
                txtoccupation.Text = IIf(IsDBNull(.Rows(i).Cells(44).Value), 0, (.Rows(i).Cells(44).Value))
                If txtemployeer.Text = "0" Then
                    txtemployeer.Text = ""
                End If
                If txtoccupation.Text = "0" Then
                    txtoccupation.Text = ""
                End If
                imageCell = .Rows(i).Cells(32).Value.ToString
                ' These two shared default photos are stored as relative paths, so they are made
                ' absolute against the application folder before loading; they are saved again as
                ' stored, and imageCell then holds the no-photo marker, so deleting the customer or
                ' clearing the photo leaves them.
                If imageCell = "Images\PatPhoto\man-face-1.jpg" Or imageCell = "Images\PatPhoto\woman_Face-1.jpg" Then
                    imageCell = AppDomain.CurrentDomain.BaseDirectory + "\" + imageCell
                End If
                pbPatient.ImageLocation = imageCell
                ' "0" is the stored marker for no photo, so the picture box is emptied instead of
                ' pointed at a file named "0".
                If imageCell = "0" Then
                    pbPatient.ImageLocation = ""
                End If
                ImagePath = .Rows(i).Cells(32).Value.ToString
                If ImagePath <> imageCell Then imageCell = "0"
                ' No photo is chosen or cleared yet for this customer.
                ClearI = 0 : ofdPatientPhoto.FileName = ""
                'add Patient disease to clbDisease
                Dim intC As Object

                Dim diseaseCodes As Object
                Dim checkAll As Boolean

                ' Cell 31 holds comma-separated disease codes. For "3,5" the first code is not 0,
                ' so every item is unchecked and then CheckItem checks 3 and 5. For "0" every item
                ' is checked first.
                diseaseCodes = Split(.Rows(i).Cells(31).Value, ",")

                checkAll = True
                If diseaseCodes(0) = 0 Then checkAll = True Else checkAll = False
                For intC = 0 To clbDisease.Items.Count - 1
                    clbDisease.SetItemChecked(intC, checkAll)
                Next
                For intC = 0 To UBound(diseaseCodes)
                    CheckItem(clbDisease, True, diseaseCodes(intC), "")
                Next
                Gs_SelectionFormula = ""
                'Add to Formula
                Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}  = " & patientId

            End With
        Catch ex As Exception
            Gs_SelectionFormula = ""
            ' The filter is still set when loading fails partway, so printing the patient works
            ' with whatever id was read.
            Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}  = " & patientId
        End Try
        cmdEdit.Enabled = True
        FormValidate(Me)
        ' A freshly loaded record can only be edited, not saved as new, until clearME enables Save
        ' again.
        cmdSave.Enabled = False
        ApplyFormat(dtpBirth)
    End Sub

    ''' <summary>
    ''' Phone, fax and mobile each pass their box to IsNumber on every text change.
    ''' </summary>
    Private Sub txtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged
        IsNumber(txtPhone)
    End Sub


    Private Sub txtFax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged
        IsNumber(txtFax)
    End Sub

    Private Sub txtMobile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile.TextChanged
        IsNumber(txtMobile)
    End Sub

    Private Sub txtZip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZip.TextChanged

        ' Replacing Text moves the caret to the start, so End is sent to put it back after each
        ' typed character.
        txtZip.Text = UCase(txtZip.Text)
        SendKeys.Send("{End}")
    End Sub

    Private Sub cmdEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEmail.Click
        If txtEmail.Text <> "" Then
            ' Opens the default mail handler addressed to the patient.
            Process.Start("mailto:" & txtEmail.Text)
        Else
            MsgBox("This Patient has no Email", MsgBoxStyle.Information, msgTitle)
        End If
    End Sub

    ''' <summary>
    ''' Item 0 acts as the select-all entry. Choosing it sets every other item to its own checked
    ''' state. Afterwards item 0 is checked only when all other items are. With five items,
    ''' unchecking one of the four others therefore clears item 0. Any exception is ignored.
    ''' </summary>
    Private Sub clbDisease_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbDisease.SelectedIndexChanged
        Try
            Dim intC As Object
            'Check None
            If clbDisease.SelectedIndex = 0 And clbDisease.GetItemChecked(0) = True Then
                For intC = 1 To clbDisease.Items.Count - 1
                    clbDisease.SetItemChecked(intC, True)
                Next
            ElseIf clbDisease.SelectedIndex = 0 And clbDisease.GetItemChecked(0) = False Then
                For intC = 1 To clbDisease.Items.Count - 1
                    clbDisease.SetItemChecked(intC, False)
                Next
            End If
            Dim intSelected
            intSelected = 0
            For intC = 1 To clbDisease.Items.Count - 1
                If clbDisease.GetItemChecked(intC) = True Then
                    intSelected = intSelected + 1
                End If
            Next intC

            ' Items.Count - 1 is the number of items other than item 0.
            If (clbDisease.Items.Count - 1) = intSelected Then
                clbDisease.SetItemChecked(0, True)
            Else
                clbDisease.SetItemChecked(0, False)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the file dialog and works out the path where the chosen photo is expected under
    ''' Images\PatPhoto; no file is copied here. If the dialog is cancelled, FileName is empty, so
    ''' ImagePath is left as "" and the method returns.
    ''' </summary>
    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        ClearI = 0
        ofdPatientPhoto.ShowDialog()
        Try
            Dim intC As Object
            Dim strarr As Object
            Dim filename As String
            Path = ""
            ImagePath = ofdPatientPhoto.FileName
            If ImagePath = "" Then
                Exit Sub
            End If

            ' The kept name includes the leading backslash (slash under Mono), e.g. "C:\pics\a.jpg"
            ' gives "\a.jpg", so the later concatenation adds no separator.
            imgname = ImagePath.Substring(ImagePath.LastIndexOfAny({"\"c, "/"c}))
            pbPatient.ImageLocation = ofdPatientPhoto.FileName
            ' When the database is not the default one under the application folder, the photo
            ' folder sits beside the database's parent folder. For "D:\data\database\BCG08.mdb"
            ' the loop keeps "D:\" and "data\", which gives "D:\data\Images\PatPhoto\a.jpg".
            If appPath <> AppDomain.CurrentDomain.BaseDirectory & "database\BCG08.mdb" Then
                strarr = Split(appPath, "\")
                For intC = 0 To strarr.Length - 3
                    If strarr(intC) = "" Then
                        ' Empty segments, such as the two at the start of a UNC path, are kept as
                        ' bare backslashes.
                        Path = Path & "\"
                    Else
                        Path = Path & strarr(intC) & "\"
                    End If
                Next

                strarr = Split(ImagePath, "\")
                ImagePath = ""
                ' The file name is the last backslash-separated part of the chosen path.
                filename = strarr(strarr.Length - 1)
                Path = Path & "Images"
                ImagePath = Path & "\PatPhoto\" & filename
            Else
                ' imgname already starts with a separator, so none is added before it.
                ImagePath = patpath & "Images\PatPhoto" & imgname
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearME()
    End Sub

    ''' <summary>
    ''' Resets every entry and search control, the photo state, the search query and the graph
    ''' dates, then reloads clinic data. It also enables Save and disables Delete and Edit for a new
    ''' entry. Most combos return to index 0; cmbSePatient goes to index 1.
    ''' </summary>
    Private Sub clearME()
        ApplyFormat(dtpBirth)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
        Dim intC As Object

        cmbTitle.SelectedIndex = 0
        txtFirstname.Text = ""
        txtMI.Text = ""
        txtLastName.Text = ""
        txtFile.Text = ""
        txtemployeer.Text = ""
        txtoccupation.Text = ""
        cmbmarital.SelectedIndex = 0
        cmbSex.SelectedIndex = 0
        dtpBirth.Value = Now
        dtpEntry.Value = Now

        cmbNationality.SelectedIndex = 0
        cmbDoctor.SelectedIndex = 0
        cmbInsurance.SelectedIndex = 0
        txtInsurance.Text = ""
        cmbGroup.SelectedIndex = 0
        txtPhone.Text = ""
        txtFax.Text = ""
        txtMedication.Text = ""
        txtMobile.Text = ""
        txtEmail.Text = ""
        cmbGenitic.SelectedIndex = 0
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        txtCity.Text = ""

        For intC = 0 To clbDisease.Items.Count - 1
            clbDisease.SetItemChecked(intC, False)
        Next

        txtState.Text = ""
        txtZip.Text = ""
        cmbCountry.SelectedIndex = 0
        cmbReferral.SelectedIndex = 0
        pbPatient.ImageLocation = 0
        pbPatient.ImageLocation = ""
        ImagePath = 0
        imgname = ""
        ' Clears any photo chosen or cleared for the previous customer, so a later save does not
        ' reuse it.
        ClearI = 0 : ofdPatientPhoto.FileName = ""
        txtNotes.Text = ""
        txtSePatient.Text = ""
        txtSePatient.Width = 191
        PatLastName.Text = ""
        cmbSePatient.SelectedIndex = 1
        cmbSeDoctor.SelectedIndex = 0
        cmbSeSex.SelectedIndex = 0
        cmbSeGroup.SelectedIndex = 0
        cmbSeInsuCo.SelectedIndex = 0
        cmbSeCountry.SelectedIndex = 0
        cmbGroupBy.SelectedIndex = 0
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
        gridResult.Visible = False
        pPoss.Visible = False
        SCond = ""
        NameS = 0

        Gs_SelectionFormula = ""
        SCond = ""
        ' The search query goes back to the unfiltered patient select with no extra condition.
        SelectQ = "Select * from Patient_Details "
        txtSePatient.Text = ""
        PatLastName.Text = ""
        cmbSePatient.SelectedIndex = 1
        cmbSeDoctor.SelectedIndex = 0
        cmbSeGroup.SelectedIndex = 0
        cmbSeInsuCo.SelectedIndex = 0
        cmbSeSex.SelectedIndex = 0
        cmbSeCountry.SelectedIndex = 0
        cmbGroupBy.SelectedIndex = 0
        groupType = 0
        NoName = 0

        loadClinicData()
        ' Resets the VB Err object after the clinic data reload.
        Err.Clear()
        Cmbgraph.SelectedIndex = 0
        Dtfrom.Value = Today
        Dtto.Value = Today
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
        ' Users without insurance or provider access keep these combos disabled even after the
        ' reset.
        If Access_Insurance = False Then
            cmbInsurance.Enabled = False
        End If

        If Access_Providers = False Then
            cmbGroup.Enabled = False
        End If
        ApplyFormat(dtpBirth)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
    End Sub

    Private Sub cmbGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Index 1 in this combo opens its maintenance form after closing the other forms.
        If cmbGroup.SelectedIndex = 1 Then
            closeall()
            frmGroups.Show()
        End If
    End Sub
    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' Unlike the group, insurance and referral combos, this one passes this form to
        ' closeallButNotThis rather than calling closeall.
        If cmbDoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If
    End Sub

    Private Sub cmbInsurance_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbInsurance.SelectedIndex = 1 Then
            closeall()
            frmInsurance.Show()
        End If
    End Sub

    Private Sub cmbReferral_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbReferral.SelectedIndex = 1 Then
            closeall()
            frmReferral.Show()
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        ' patientId is 0 when no record is loaded, so there is nothing to delete.
        If patientId = 0 Then Exit Sub
        Dim msg As String
        Dim Result As Integer
        msg = "Are you sure Of deleting Selected Customer with all data that linked with him?"
        Result = MsgBox(msg, MsgBoxStyle.YesNo, msgTitle)
        If Result = MsgBoxResult.Yes Then
            ' Linked rows are deleted before the patient row, each table in its own statement,
            ' with State() called before each group.
            State()
            Sql = "delete * from appointments where app_patientId =" & patientId

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            State()
            Sql = "delete * from Rx where rx_patient =" & patientId

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            State()
            Sql = "delete from RXPhotos where patientId=" & patientId

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            State()
            Sql = "delete * from dispense where Patient_Id=" & patientId

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            Dim i As Integer
            Dim SQ
            Dim AccInvoiceNo As New ArrayList

            ' Invoice ids are collected and the reader closed before any per-invoice deletes run
            ' on the same command. Each invoice's amounts, payments and treatments go before the
            ' invoice rows.
            i = 0
            State()
            Sql = "Select inv_id from invoices where inv_patientId = " & patientId
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Do While Dr.Read
                    AccInvoiceNo.Add(CInt(Dr.Item("inv_id")))
                Loop
            End If
            Dr.Close()
            For i = 0 To AccInvoiceNo.Count - 1
                SQ = "Delete * from Inv_amounts where inv_id = " & AccInvoiceNo(i)
                cmd.CommandText = SQ
                cmd.ExecuteNonQuery()

                SQ = "Delete * from inv_payments where inv_id = " & AccInvoiceNo(i)
                cmd.CommandText = SQ
                cmd.ExecuteNonQuery()

                SQ = "Delete * from inv_treatments where inv_id = " & AccInvoiceNo(i)
                cmd.CommandText = SQ
                cmd.ExecuteNonQuery()
            Next
            ' Then the invoices themselves.
            cmd.CommandText = "Delete * from invoices where inv_patientId = ?"
            ' The ? placeholder is positional, so the parameter name does not matter. Clearing the
            ' parameters stops it from attaching to the later statements.
            cmd.Parameters.AddWithValue("@p0", patientId)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()


            State()
            Sql = "delete from Patient_Details where patientId=" & patientId

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            ' imageCell is "0" for the shared default photos, so only a customer's own photo file
            ' is removed.
            If IO.File.Exists(imageCell) Then
                IO.File.Delete(imageCell)
            End If

            MsgBox("Data Was Deleted Successfuly", , msgTitle)
            ' Clears the form and refreshes the grid so the deleted row disappears.
            clearME()
            gridView()
        Else
            Exit Sub
        End If
        ' Reached only after a confirmed delete, because No exits earlier.
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
    End Sub

    ''' <summary>
    ''' Refreshes the grid for the current search, switches printing back to list mode and resets
    ''' clickS.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
        gridView()
        clickS = False
    End Sub

End Class
