Imports System.IO
Imports Training_Manager_4

Public Class UpgradeTests

    Private Shared ReadOnly Bin As String = Path.GetDirectoryName(GetType(frmUpgrade).Assembly.Location)

    Private Shared Sub Sqlite(file As String, sql As String)
        Using p = Process.Start(New ProcessStartInfo("sqlite3", """" & file & """ """ & sql & """") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub

    <Fact>
    Public Sub Scratch()
        Language.GetSingleTonInstance.LoadLanguage()
        Dim dir = Path.Combine(Path.GetTempPath(), "upg" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim old = Path.Combine(dir, "old.mdb"), nw = Path.Combine(dir, "new.mdb")
        File.Copy(Path.Combine(Bin, "new_TrainingManagerMDB"), old)
        Sqlite(old, "ALTER TABLE tblEmployee ADD COLUMN Shoe TEXT(255);INSERT INTO tblFields(ViewID,ColumnName,DisplayIndex,FieldLabel,FieldType) VALUES (0,'Shoe',3,'Shoe size',0);" &
               "INSERT INTO tblEmployee(EmployeeName,Shoe) VALUES ('Ann','42');")
        Dim seen = Modal.Answer(Sub()
                                    Using f As New frmUpgrade
                                        f.txtOriginalDatabase.Text = old
                                        f.txtNewDatabase.Text = nw
                                        
                                        AddHandler f.Shown, Sub() f.btnOK.PerformClick()
                                        f.ShowDialog()
                                    End Using
                                End Sub, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Console.WriteLine(String.Join(vbLf & "----" & vbLf, seen))
        Console.WriteLine(Application.StartupPath)
    End Sub

End Class
