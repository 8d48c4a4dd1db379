Imports MySql.Data.MySqlClient
Public Class PackageForm
    Dim PackageId As Integer

    ''' <summary>
    ''' Runs on form open. LoadNewTable must run before ClearMe, because ClearMe reloads the package
    ''' list from PackageData and the charge grid from PackageTemp.
    ''' </summary>
    Private Sub PackageForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadNewTable()
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdDelete.BackColor = cmd_delete
        CmdSearch.BackColor = cmd_search
        CmdPrint.BackColor = cmd_print
        ClearMe()
    End Sub

    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Removes one unit of every charge row the user has selected in DataGridView2. A row counts as
    ''' selected when any of its visible cells (name, price or quantity) is selected. For example, a
    ''' quantity of 3 becomes 2, and a quantity of 1 deletes the PackageTemp row.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim Id, Quantity As Integer
        For i = 0 To DataGridView2.Rows.Count - 1
            If DataGridView2.Rows(i).Cells(2).Selected = True Or DataGridView2.Rows(i).Cells(3).Selected = True Or DataGridView2.Rows(i).Cells(4).Selected = True Then
                ' Column 0 of DataGridView2 is PackageTemp.ID, the hidden key set by
                ' LoadPackageGrid.
                Id = DataGridView2.Rows(i).Cells(0).Value
                ' Dr is closed before the shared cmd is reused, both for this query and, in the
                ' branches below, before running the update or delete.
                If Not (Dr.IsClosed) Then Dr.Close()
                Sql = "Select * from PackageTemp where Id=" & Id
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.Read Then
                    Quantity = Dr.Item("Quantity")
                    If Quantity > 1 Then
                        If Not (Dr.IsClosed) Then Dr.Close()
                        Sql = "update PackageTemp set Quantity=" & Quantity - 1 & " where Id =" & Id

                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    Else
                        If Not (Dr.IsClosed) Then Dr.Close()
                        Sql = " Delete * from PackageTemp where Id=" & Id
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If
                End If
            End If
        Next
        ' Rebuilds DataGridView2 from PackageTemp so the changed quantities and line prices show.
        LoadPackageGrid()
    End Sub

    ''' <summary>
    ''' Saves the charges collected in PackageTemp as a new package. Nothing is written unless the
    ''' name is non-blank, the price is numeric and at least one charge row exists.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Trim(TXTPackageName.Text) = "" Then
            Err.SetError(TXTPackageName, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If

        If Trim(txtPrice.Text) = "" Then
            Err.SetError(txtPrice, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Not IsNumeric(txtPrice.Text) Then
            Err.SetError(txtPrice, "Please enter a valid price")
            Exit Sub
        Else
            Err.Clear()
        End If
        If DataGridView2.Rows.Count = 0 Then
            Err.SetError(DataGridView2, "Please Fill Charges To Make This Package")
            Exit Sub
        Else
            Err.Clear()
        End If
        Dim i, Id As Integer
        ' Single quotes in the name are doubled so they stay inside the SQL literal. The price
        ' goes in through the positional ? placeholder, filled by the parameter added next.
        Sql = "Insert into PackageData(PackageName,Price) values ('" & Replace(Trim(TXTPackageName.Text), "'", "''") & "',?)"

        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@price", CDec(txtPrice.Text))
        cmd.ExecuteNonQuery()
        ' Parameters are cleared right after the insert so the following commands don't carry the
        ' price value.
        cmd.Parameters.Clear()
        ' The new package's id is taken as the largest id in PackageData after the insert, and
        ' every detail row below is keyed to it.
        Sql = "Select max(id) from PackageData"
        cmd.CommandText = Sql

        Id = cmd.ExecuteScalar
        For i = 0 To DataGridView2.Rows.Count - 1
            ' Column 1 of DataGridView2 holds the TratId and column 4 the quantity, matching the
            ' column order in LoadPackageGrid.
            Sql = "insert into PackageDetailes (Packageid,TratId,Quantity)values(" & Id & "," & DataGridView2.Rows(i).Cells(1).Value & "," & DataGridView2.Rows(i).Cells(4).Value & ")"

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Next
        ' ClearMe empties PackageTemp and reloads the package list, so the new package appears in
        ' DataGridView1.
        ClearMe()
        MsgBox(msgSuccess, MsgBoxStyle.Information, msgTitle)
    End Sub

    ''' <summary>
    ''' Adds one unit of each treatment selected in TreatGrid to PackageTemp. A treatment already
    ''' present has its quantity incremented, for example 2 becomes 3. A new one is inserted with
    ''' quantity 1. Rows are matched by TratId, so each treatment has at most one PackageTemp row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i, Quantity, Id As Integer

        For i = 0 To TreatGrid.Rows.Count - 1
            If TreatGrid.Rows(i).Cells(1).Selected = True Or TreatGrid.Rows(i).Cells(2).Selected = True Then
                ' Column 0 of TreatGrid is the hidden treatId, aliased as code in LoadListGrid.
                Id = TreatGrid.Rows(i).Cells(0).Value
                If Not (Dr.IsClosed) Then Dr.Close()
                Sql = "Select * from PackageTemp where TratId=" & Id
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.Read Then
                    Quantity = Dr.Item("Quantity")
                    If Not (Dr.IsClosed) Then Dr.Close()
                    Sql = "update PackageTemp set Quantity=" & Quantity + 1 & " where TratId =" & Id

                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Else
                    If Not (Dr.IsClosed) Then Dr.Close()
                    Sql = " insert into PackageTemp(TratId,Quantity) values (" & Id & ", 1 ) "
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If
            End If
        Next
        LoadPackageGrid()
    End Sub
    ''' <summary>
    ''' Resets the form to "new package" mode. It empties the inputs, recreates an empty
    ''' PackageTemp, reloads all three grids, enables Save and disables Edit and Delete.
    ''' </summary>
    Private Sub ClearMe()
        Clear(Me)
        TXTPackageName.Text = ""

        txtPrice.Text = ""
        ' Index 0 means no charge-type filter in LoadListGrid.
        CmbCharge.SelectedIndex = 0
        ' Dropping and recreating PackageTemp empties it and restarts its Counter ids. If the drop
        ' fails, for example because the table does not exist yet, the Catch still creates it.
        Try
            cmd.CommandText = "Drop table PackageTemp"
            cmd.ExecuteNonQuery()
            Sql = "Create Table PackageTemp(ID Counter Primary Key,TratId Number,Quantity Number)"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Sql = "Create Table PackageTemp(ID Counter Primary Key,TratId Number,Quantity Number)"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End Try


        LoadListGrid()
        LoadPackageGrid()
        LoadGrid()
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub
    ''' <summary>
    ''' Fills DataGridView2 with the charges in PackageTemp. The line price is the treatment's unit
    ''' price times the quantity, for example 150 × 3 = 450. The removal, save and edit handlers
    ''' read this grid by column position: 0 is ID, 1 is TratId, 2 is name, 3 is price and 4 is
    ''' quantity.
    ''' </summary>
    Private Sub LoadPackageGrid()
        ' The old "Package" table is removed first so Fill builds a fresh table instead of adding
        ' rows to the previous one.
        If ds.Tables.Contains("Package") Then ds.Tables.Remove("Package")
        ' When Charge_Id is 0 the treatment's own name is shown; otherwise the name comes from the
        ' linked product. The LEFT JOIN keeps treatments that have no product.
        Sql = "SELECT PackageTemp.ID,PackageTemp.TratId, IIf(Treatments.Charge_Id=0,Treatments.treat_name,Products.Item_Name) AS name, Treatments.treat_price*PackageTemp.Quantity AS price, PackageTemp.Quantity FROM PackageTemp INNER JOIN (Treatments LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id) ON PackageTemp.TratId = Treatments.treatId ORDER BY Treatments.treat_name"

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Package")
        DataGridView2.DataSource = ds.Tables("Package")
        With Me.DataGridView2
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderCell.Value = "Charge Name"
            .Columns(3).HeaderCell.Value = "Price"
            .Columns(4).HeaderCell.Value = "Quantity"
        End With
    End Sub
    ''' <summary>
    ''' Fills TreatGrid with the treatments that can be added to a package, optionally filtered by
    ''' the charge type chosen in CmbCharge.
    ''' </summary>
    Private Sub LoadListGrid()
        If ds.Tables.Contains("Charges") Then ds.Tables.Remove("Charges")
        State()
        Dim where As String = ""

        Sql = "SELECT  Treatments.treatId AS code, IIf(Treatments.Charge_Id=0,Treatments.treat_name,Products.Item_Name) AS name, Treatments.treat_price as price FROM Treatments LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id"
        Dim Orderby As String = " ORDER BY Treatments.treat_name"


        ' Combo index n above 0 selects Charge_Id n−1. For example, index 2 filters Charge_Id = 1.
        ' Because where starts empty, only the first branch is taken here.
        If CmbCharge.SelectedIndex > 0 Then
            If where = "" Then where = " where Treatments.Charge_Id = " & CmbCharge.SelectedIndex - 1 Else where &= " and Treatments.Charge_Id = " & CmbCharge.SelectedIndex - 1
        End If
        Sql &= where & Orderby

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Charges")
        TreatGrid.DataSource = ds.Tables("Charges")
        With TreatGrid
            .Columns(0).Visible = False

            .Columns(1).HeaderCell.Value = "Charge Name"
            .Columns(2).HeaderCell.Value = "Price"
        End With

    End Sub


    ''' <summary>
    ''' Changing the charge type reloads the treatment list straight away.
    ''' </summary>
    Private Sub CmbCharge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCharge.SelectedIndexChanged
        LoadListGrid()
    End Sub



    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearMe()
    End Sub
    ''' <summary>
    ''' Creates the PackageData and PackageDetailes tables. The errors are swallowed so that, once
    ''' the tables exist, the failing Create statements leave the existing data alone.
    ''' </summary>
    Private Sub LoadNewTable()
        Try
            Sql = "Create Table PackageData(id Identity PRIMARY KEY,PackageName varchar(100),Price Currency)"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try

            Sql = "Create Table PackageDetailes(id Identity PRIMARY KEY,Packageid integer,TratId Number,Quantity Number)"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills DataGridView1 with saved packages. It filters by a name substring from TextBox2 and by
    ''' an exact price from TextBox3, each only when that box holds a usable value.
    ''' </summary>
    Private Sub LoadGrid()
        If ds.Tables.Contains("MainCharges") Then ds.Tables.Remove("MainCharges")
        State()
        Dim where As String = ""

        Sql = "SELECT PackageData.id, PackageData.PackageName, PackageData.Price FROM PackageData"
        Dim Orderby As String = " ORDER BY PackageData.PackageName"


        If Trim(TextBox2.Text) <> "" Then
            ' Quotes are doubled so the search text stays inside the LIKE literal. The surrounding
            ' % signs match the text anywhere in the name.
            If where = "" Then where = " where PackageData.PackageName like '%" & Replace(Trim(TextBox2.Text), "'", "''") & "%' " Else where &= " and PackageData.PackageName like '%" & Replace(Trim(TextBox2.Text), "'", "''") & "%' "
        End If

        ' A non-numeric price text is ignored rather than reported, so the list then shows all
        ' prices.
        If Trim(TextBox3.Text) <> "" AndAlso IsNumeric(Trim(TextBox3.Text)) Then
            If where = "" Then where = " where PackageData.Price = ?" Else where &= " and PackageData.Price = ?"
            ' The parameter is added only when the ? placeholder is in the SQL, keeping the
            ' placeholder and the value in step.
            cmd.Parameters.AddWithValue("@price", CDec(Trim(TextBox3.Text)))
        End If
        Sql &= where & Orderby

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "MainCharges")
        ' Parameters are cleared after Fill so the next statement on cmd starts without them.
        cmd.Parameters.Clear()
        DataGridView1.DataSource = ds.Tables("MainCharges")
        With DataGridView1
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Package Name"
            .Columns(2).HeaderCell.Value = "Price"
        End With
    End Sub

    ''' <summary>
    ''' Loads the clicked package for editing. It rebuilds PackageTemp from the package's detail
    ''' rows, fills the name and price boxes, stores its id in PackageId and switches the buttons to
    ''' edit/delete mode.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub
        Try

        Catch ex As Exception

        End Try
        Try
            cmd.CommandText = "Drop table PackageTemp"
            cmd.ExecuteNonQuery()
            Sql = "Create Table PackageTemp(ID Counter Primary Key,TratId Number,Quantity Number)"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Sql = "Create Table PackageTemp(ID Counter Primary Key,TratId Number,Quantity Number)"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End Try
        Dim i As Integer
        With Me.DataGridView1
            .ReadOnly = True
            i = .CurrentCell.RowIndex
            PackageId = .Rows(i).Cells(0).Value
            TXTPackageName.Text = .Rows(i).Cells(1).Value.ToString
            txtPrice.Text = .Rows(i).Cells(2).Value.ToString

            ' Copies the stored TratId and quantity pairs into the emptied PackageTemp, so the
            ' same add and remove handlers work on an existing package.
            Sql = "Insert into PackageTemp(TratId,Quantity) SELECT TratId,Quantity FROM PackageDetailes where Packageid=" & PackageId
            cmd.CommandText = Sql

            cmd.ExecuteNonQuery()
            LoadPackageGrid()
        End With

        cmdSave.Enabled = False
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Overwrites the selected package. It updates the name and price, deletes all of its detail
    ''' rows, then reinserts one row per charge in DataGridView2. It requires PackageId to be
    ''' non-zero and applies the same validation as Save.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If PackageId = 0 Then
            MsgBox("Please Select Package First", MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End If
        If Trim(TXTPackageName.Text) = "" Then
            Err.SetError(TXTPackageName, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If

        If Trim(txtPrice.Text) = "" Then
            Err.SetError(txtPrice, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Not IsNumeric(txtPrice.Text) Then
            Err.SetError(txtPrice, "Please enter a valid price")
            Exit Sub
        Else
            Err.Clear()
        End If
        If DataGridView2.Rows.Count = 0 Then
            Err.SetError(DataGridView2, "Please Fill Charges To Make This Package")
            Exit Sub
        Else
            Err.Clear()
        End If
        Dim i As Integer
        Sql = "update PackageData set PackageName='" & Replace(Trim(TXTPackageName.Text), "'", "''") & "',Price=? where id=" & PackageId

        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@price", CDec(txtPrice.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        ' The details are replaced as a whole rather than matched row by row, so charges removed
        ' from the grid disappear and changed quantities take the new value.
        Sql = "Delete * from PackageDetailes where Packageid=" & PackageId

        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        For i = 0 To DataGridView2.Rows.Count - 1
            Sql = "insert into PackageDetailes (Packageid,TratId,Quantity)values(" & PackageId & "," & DataGridView2.Rows(i).Cells(1).Value & "," & DataGridView2.Rows(i).Cells(4).Value & ")"

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Next

        ClearMe()
        MsgBox(msgEdited, MsgBoxStyle.Information, msgTitle)
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, deletes the selected package's header row and all of its detail
    ''' rows, then resets the form. Answering No leaves everything unchanged.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If PackageId = 0 Then
            MsgBox("Please Select Package First", MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End If
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            Sql = "Delete * from PackageData where id=" & PackageId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PackageDetailes where Packageid=" & PackageId


            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Else
            Exit Sub
        End If
        ClearMe()
        MsgBox(msgDeleted, MsgBoxStyle.Information, msgTitle)
    End Sub

    Private Sub CmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSearch.Click
        LoadGrid()
    End Sub

    ''' <summary>
    ''' Typing in either search box re-runs LoadGrid, so the package list filters as the user types.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        LoadGrid()
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        LoadGrid()
    End Sub
End Class
