Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The licence manager's jobs (activate, release, licence status), run through its own code.
' The licence server's stand-in always refuses, so every job must end refused.
Public Class LicenseManagerTests

    Private Shared ReadOnly ProgramPath As String = GetType(MPLicenseManager.MPLicense).Assembly.Location

    ' Runs MPLicenseManager.exe with a registry of its own in a temporary folder, holding the given
    ' licence keys (Software\symeLin\vellaLix\Storage under HKEY_LOCAL_MACHINE); returns the exit code
    ' and the keys stored afterwards.
    Private Shared Function RunProgram(ByVal mode As String, ByVal actKey As String, ByVal compKey As String, ByRef storedKeys As String) As Integer
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim storage As String = Path.Combine(folder, "machine", "LocalMachine", "software", "symelin", "vellalix", "storage")
        Directory.CreateDirectory(storage)
        Directory.CreateDirectory(Path.Combine(folder, "home"))
        File.WriteAllText(Path.Combine(storage, "values.xml"),
            String.Format("<values><value name=""Act"" type=""string"">{0}</value><value name=""Comp"" type=""string"">{1}</value></values>", actKey, compKey))
        Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" {1}", ProgramPath, mode)) With {.UseShellExecute = False}
        info.EnvironmentVariables("HOME") = Path.Combine(folder, "home")
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(folder, "machine")
        Using p As Process = Process.Start(info)
            Assert.True(p.WaitForExit(60000), "the licence manager waited for input")
            storedKeys = File.ReadAllText(Path.Combine(storage, "values.xml"))
            Directory.Delete(folder, True)
            Return p.ExitCode
        End Using
    End Function

    ' Closes every form but the given one as it comes up (the message boxes the licence manager shows),
    ' while action runs; returns their captions (a message box's with its text, as "caption: text").
    Private Shared Function CloseDialogsDuring(ByVal keep As Form, ByVal action As Action) As List(Of String)
        Dim closed As New List(Of String)
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If open IsNot keep Then
                                                Dim text As Reflection.FieldInfo = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                closed.Add(If(text Is Nothing, open.Text, open.Text & ": " & CStr(text.GetValue(open))))
                                                open.Close()
                                            End If
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return closed
    End Function

    ' Runs action with a licence stored in the registry (Software\symeLin\vellaLix\Storage under
    ' HKEY_LOCAL_MACHINE), and puts back what was there before.
    Private Shared Sub WithStoredLicence(ByVal action As Action)
        Dim storage As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\symeLin\vellaLix\Storage")
        Dim oldKeys As Object() = {storage.GetValue("Act"), storage.GetValue("Comp")}
        storage.SetValue("Act", "ABCDE12345")
        storage.SetValue("Comp", "COMPUTERKEY1")
        Try
            action()
        Finally
            For Each name As String In {"Act", "Comp"}
                Dim old As Object = oldKeys(If(name = "Act", 0, 1))
                If old Is Nothing Then storage.DeleteValue(name, False) Else storage.SetValue(name, old)
            Next
            storage.Close()
        End Try
    End Sub

    ' checklicense (exit 1011 only for a full, valid licence): a stored computer key is a full licence,
    ' and the licence server refuses it, which Main reports as 1015.
    <Fact>
    Public Sub CheckLicenseFindsAStoredLicenceInvalid()
        WithStoredLicence(Sub()
                              Dim checker As New MPLicenseManager.MPLicense(True)
                              Assert.True(checker.HasFullLicense)
                              Dim valid As Boolean = True
                              Assert.NotEmpty(CloseDialogsDuring(Nothing, Sub() valid = checker.HasValidLicense))
                              Assert.False(valid)
                          End Sub)
    End Sub

    ' upgrade (exit 1 without a current maintenance plan): the licence server knows of no plan for the
    ' stored key, so upgrading is refused.
    <Fact>
    Public Sub UpgradeIsRefusedWithoutAMaintenancePlan()
        WithStoredLicence(Sub()
                              Dim viewer As New MPLicenseManager.MPLicense(False)
                              Dim allowed As Boolean = True
                              Assert.NotEmpty(CloseDialogsDuring(Nothing, Sub() allowed = viewer.OKToUpgrade))
                              Assert.False(allowed)
                          End Sub)
    End Sub

    ' support: remote support starts only with a current maintenance plan, and the licence server knows
    ' of none for the stored key, so the user is told the plan has expired.
    <Fact>
    Public Sub RemoteSupportIsRefusedWithoutAMaintenancePlan()
        WithStoredLicence(Sub()
                              Dim licence As New MPLicenseManager.MPLicense(False)
                              Dim allowed As Boolean = True
                              Assert.Contains(CloseDialogsDuring(Nothing, Sub() allowed = licence.MaintenancePlanOK), Function(box) box.StartsWith("Software Assurance Expired"))
                              Assert.False(allowed)
                          End Sub)
    End Sub

    ' releaseimmediate (silent): the licence server refuses the release, so the computer key stays.
    <Fact>
    Public Sub ReleaseIsRefusedAndKeepsTheComputerKey()
        Dim stored As String = Nothing
        Assert.Equal(0, RunProgram("releaseimmediate", "ABCDE12345", "COMPUTERKEY1", stored))
        Assert.Contains("COMPUTERKEY1", stored)
    End Sub

    ' The activation form: a key typed in and Activate clicked ends refused, so the form closes with Cancel.
    <Fact>
    Public Sub ActivationWithAKeyIsRefused()
        Using form As New MPLicenseManager.MPLicenseActivate()
            form.Show()
            form.Controls.Find("txtActivationKey", True)(0).Text = "ABCDE-12345-FGHIJ-KLMNO"
            Assert.NotEmpty(CloseDialogsDuring(form, Sub() CType(form.Controls.Find("btnActivate", True)(0), Button).PerformClick()))
            Assert.Equal(DialogResult.Cancel, form.DialogResult)
        End Using
    End Sub

    ' Manual activation with a computer key: the licence server refuses the query for the key's records,
    ' and the user is shown that refusal; the form closes with Cancel.
    <Fact>
    Public Sub ManualActivationIsRefused()
        WithStoredLicence(Sub()
                              Using form As New MPLicenseManager.MPLicenseActivate()
                                  form.Show()
                                  CType(form.Controls.Find("rgrpInternetActivation", True)(0), DevExpress.XtraEditors.RadioGroup).EditValue = False
                                  form.Controls.Find("txtActivationKey", True)(0).Text = "BCDEF-12345-GHIJK"
                                  form.Controls.Find("txtComputerKey", True)(0).Text = "COMPUTERKEY2"
                                  Dim shown As List(Of String) = CloseDialogsDuring(form, Sub() CType(form.Controls.Find("btnActivate", True)(0), Button).PerformClick())
                                  Assert.Contains(shown, Function(box) box.Contains("The licence server refused the request."))
                                  Assert.Equal(DialogResult.Cancel, form.DialogResult)
                              End Using
                          End Sub)
    End Sub
End Class
