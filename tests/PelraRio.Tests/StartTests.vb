Public Class StartTests

    ' The start connects, reads the setup row and the employee lists, and Main is the MDI
    ' window whose menu opens the forms inside it.
    <Fact>
    Public Sub StartConnectsAndOpensMain()
        Ui.Run(Sub()
                   Exec("update setup set setup_patient_file_no=1, setup_patient_file_prefix='P'")
                   MainModule.ConnectClinic()
                   Assert.Equal(MainModule.FileNoType.FileNoManual, MainModule.Gd_Patient_File_No)
                   Assert.Equal("P", MainModule.Gs_Patient_File_Prefix)
                   Assert.Equal(CStr(Scalar("select min(empId) from EMPLOYEES")), Doctors_Ava.allEmp.Split(","c)(0))
                   Assert.True(MainModule.Dr.IsClosed)
                   Forms.Main.Show()
                   Assert.True(Forms.Main.IsMdiContainer)
                   ClickMenu(Forms.Main.mnuAppList)
                   Assert.Same(Forms.Main, Forms.frmApp.MdiParent)
                   Assert.True(Forms.frmApp.Visible)
                   Forms.frmApp.Close()
                   Exec("update setup set setup_patient_file_no=2, setup_patient_file_prefix=''")
                   MainModule.ConnectClinic()
               End Sub)
    End Sub

End Class
