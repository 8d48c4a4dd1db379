' Runs the customer search on this form and loads the chosen customer. Text typed in Txtpatient
' becomes a patient query whose rows fill grdpatient inside Panel1, and clicking a row reads that
' patient from Patient_Details to decide which panel and buttons come next. Both search routines
' rely on fixed grid column positions. Selection writes the shared patientId and PatId fields and
' queries through the form's shared cmd and Dr. Changing either search combo reruns PASESR, and
' PictureBox3, Button6 and Label27 close the results panel.
Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

#Region "Patient Searching"
    ''' <summary>
    ''' Refills grdpatient from PatientSearch using the trimmed text, whether it is numeric, and
    ''' both combo indexes. Exceptions are swallowed without a message, so a failing call leaves
    ''' whatever the grid held before.
    ''' </summary>
    Private Sub PASESR()
        Dim Num As Boolean = False
        Try

            ' Blank input, such as three spaces, resets both ids to 0 and returns before any panel
            ' is shown.
            If Trim(Txtpatient.Text) = "" Then
                patientId = 0
                PatId = patientId
                Exit Sub
            End If
            ' For example, "0551234" gives True and "Sam" gives False.
            Num = IsNumeric(Trim(Txtpatient.Text))
            ' The panel opens before the refill, even when the search fails, and so that the grid
            ' has its columns when they are set below (Mono makes none while the grid is hidden).
            grdpatient.Visible = True
            Panel1.Visible = True
            PictureBox3.Visible = True
            ' Both combos need a selection. An index of -1 makes CByte throw, which skips the
            ' refill.
            grdpatient.DataSource = PatientSearch(Num, CByte(cmbpn.SelectedIndex), CByte(cmbrec.SelectedIndex), Trim(Txtpatient.Text))
            ' These positions assume at least six result columns ordered id, name, mobile, file
            ' number, then two more. Unlike in subGridPatient, column 3 stays visible here as
            ' File#.
            With grdpatient
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Customer Name"
                .Columns(2).HeaderCell.Value = "Mobile"
                .Columns(3).HeaderCell.Value = "File#"
                .Columns(4).Visible = False
                .Columns(5).Visible = False
            End With
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "Grid Patient"
    ''' <summary>
    ''' Filters by mobile prefix when N is True and by first- or last-name prefix otherwise, limited
    ''' to doctors in allEmp. Single quotes are doubled, so O'Neil becomes like 'O''Neil%'.
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim s = ""
        If N = True Then
            If Trim(Txtpatient.Text) <> "" Then
                If s = "" Then
                    s = "(patient_Details.patient_mobile like '" & Replace(Trim(Txtpatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    s = " and (patient_Details.patient_mobile like '" & Replace(Trim(Txtpatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
            End If
        Else
            If Trim(Txtpatient.Text) <> "" Then
                If s = "" Then
                    s = "(PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(Txtpatient.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(Txtpatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    s = " and (PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(Txtpatient.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(Txtpatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
            End If
        End If
        State()

        ' Fill would append to an existing PATIENT_DETAILS table, so clearing first keeps rows
        ' from an earlier search out of the grid.
        ds.Tables.Clear()
        ' The order of these six columns fixes the indexes used in the grid setup below.
        Sql = "Select Patient_Details.patientId,Titles.Title+Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname as PatientNameo,Patient_Details.patient_mobile,Patient_Details.patient_regno,Patient_Details.patient_firstname,Patient_Details.patient_lastname from Patient_Details Left OUter Join Titles on Patient_Details.patient_title = Titles.TitleId"
        ' With text, matches come sorted by ascending file number. With blank text there is no
        ' where clause, so every patient is listed newest file number first and the allEmp limit
        ' does not apply.
        If s <> "" Then
            Sql = Sql & " where (" & s & ")" & " ORDER BY PATIENT_DETAILS.patient_regno"
        Else
            Sql = Sql & " ORDER BY Patient_Details.patient_regno Desc"
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        grdpatient.DataSource = ds.Tables("PATIENT_DETAILS")
        With grdpatient
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer Name"
            .Columns(2).HeaderCell.Value = "Mobile"
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Takes the hidden id from column 0 and the name from column 1, hides the results, then loads
    ''' that patient and sets panels and buttons from its status.
    ''' </summary>
    Private Sub grdpatient_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdpatient.CellClick
        Try
            With grdpatient
                .ReadOnly = True
                Dim RowIndex As Integer = .CurrentCell.RowIndex

                patientId = .Rows(RowIndex).Cells(0).Value
                Txtpatient.Text = .Rows(RowIndex).Cells(1).Value.ToString
                cmdSave.Enabled = True
            End With
            Panel1.Visible = False
            PatId = patientId
            If PatId = 0 And patientId <> 0 Then
                PnlPatient.Visible = True
            Else
                PnlPatient.Visible = False
                PatId = patientId
                State()

                ' If no row has this id, the reader is closed and the method returns with the
                ' mobile and title unchanged.
                Strsql = "select * from PATIENT_DETAILS where patientid = " & PatId
                cmd.CommandText = Strsql
                Dr = cmd.ExecuteReader()
                Dr.Read()
                If Not Dr.HasRows Then
                    Dr.Close()
                    Exit Sub
                Else
                    TxtMobile.Text = Dr("patient_mobile").ToString
                    SelectCombo(cmbTitle, Dr("patient_title"), "")

                End If
                If PatId <> 0 Then
                    State()
                    Dim Status As Byte
                    Strsql = "Select * from Patient_Details where patientId=" & PatId
                    cmd.CommandText = Strsql
                    Dr = cmd.ExecuteReader
                    Dr.Read()
                    ' Status 0 shows PnlPatient filled with the stored names and mobile and
                    ' disables CmdInvoice. Any other value sets HasInvoice and enables CmdInvoice.
                    Status = Dr("patient_status")
                    If Status = 0 Then
                        CmdInvoice.Enabled = False
                        PnlPatient.Visible = True
                        TXTFirst.Text = Dr("patient_firstname")
                        TXTMed.Text = Dr("patient_mi").ToString
                        TXTLast.Text = Dr("patient_lastname")
                        TXTMob.Text = Dr("patient_mobile").ToString
                    Else
                        HasInvoice = True
                        CmdInvoice.Enabled = True
                    End If
                    Dr.Close()
                End If
            End If
        Catch ex As Exception
            ' Any failure while loading is reported, with Clinic as the box title.
            MsgBox("Cannot load this customer: " & ex.Message, MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' grdpatient_CellClick only sets this to True, never back to False.
    ''' </summary>
    Public HasInvoice As Boolean
    ''' <summary>
    ''' Closes the results without choosing a patient.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Panel1.Visible = False
    End Sub
    ''' <summary>
    ''' Changing either combo reruns the search with the current text.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        PASESR()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()
    End Sub

    Private Sub grdpatient_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdpatient.MouseUp


    End Sub


    Private Sub TXTMed_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTMed.TextChanged

    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click

    End Sub


    ''' <summary>
    ''' Button6 and Label27 both leave the results for the patient details panel.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Panel1.Visible = False
        PnlPatient.Visible = True
    End Sub
    Private Sub Label27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label27.Click
        Panel1.Visible = False
        PnlPatient.Visible = True
    End Sub
    ''' <summary>
    ''' Declared WithEvents so that the Handles PictureBox3.Click clause can bind to it.
    ''' </summary>
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
End Class
