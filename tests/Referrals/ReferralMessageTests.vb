' The HL7 referral job (Medical-Objects): the REF^I12 message the program builds from a client, a
' referrer and the sending user, written in HL7's pipe format into the drop folder.
Imports System.IO
Imports DevExpress.Xpo
Imports vellaLix.MPBF
Imports Xunit

Namespace Referrals

    ''' <summary>
    ''' xUnit runs tests in one collection one at a time, which these need because
    ''' XpoDefault.DataLayer and DataAdapterFactory.Provider are process-wide statics.
    ''' </summary>
    <Collection("XpoDefault")>
    Public Class ReferralMessageTests
        Implements IDisposable

        ''' <summary>
        ''' xUnit builds a new instance per test, so every test gets its own folder, database and
        ''' drop folder.
        ''' </summary>
        Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "ref-" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _drop As String = Path.Combine(_folder, "drop")
        Private ReadOnly _file As String = Path.Combine(_folder, "vellaLix.sdf")

        ''' <summary>
        ''' Runs before each test: makes the drop folder and a solo database, then points XPO, the
        ''' MPBF configuration provider and the data adapter factory all at that database file.
        ''' </summary>
        Public Sub New()
            Directory.CreateDirectory(_drop)
            Dim connectionString As String = "Data Source=" & _file
            MPLicense.Config.CreateSoloDatabase(connectionString)
            XpoDefault.DataLayer = XpoDefault.GetDataLayer(DevExpress.Xpo.DB.MSSqlCEConnectionProvider.GetConnectionString(_file, ""), AutoCreateOption.None)
            Session.DefaultSession = Nothing
            Dim provider As New vellaLix.MPBF.SQLCE.DefaultConfigurationProvider()
            provider.SetConnectionString(connectionString)
            vellaLix.MPBF.SQLCE.Configuration.ConfigurationProvider = provider
            DataAdapterFactory.Provider = New vellaLix.MPBF.SQLCE.SimpleDataAdapterFactory()
        End Sub

        ''' <summary>
        ''' Clears the shared statics and deletes the folder, which holds the database and every
        ''' file written to the drop folder.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            XpoDefault.DataLayer = Nothing
            DataAdapterFactory.Provider = Nothing
            Directory.Delete(_folder, True)
        End Sub

        <Fact>
        Public Sub ReferralIsWrittenAsAPipeEncodedRefI12()
            ' The shipped "Home" address type.
            Dim home As Guid = New UnitOfWork(XpoDefault.DataLayer).FindObject(Of vellaLix.Data.AddressType)(DevExpress.Data.Filtering.CriteriaOperator.Parse("AddressType_ = ?", "Home")).AddressTypeGUID

            Dim client As New ClientDetailsDataSet()
            Dim person As ClientDetailsDataSet.ClientRow = client.Client.NewClientRow()
            person.ClientGUID = Guid.NewGuid()
            person.LastName = "Citizen"
            person.FirstName = "Jane"
            person.ClientTitle = "Ms"
            person.DateOfBirth = #1970-02-03#
            person.Gender = "F"
            client.Client.AddClientRow(person)
            Dim address As ClientDetailsDataSet.AddressRow = client.Address.NewAddressRow()
            address.AddressGUID = Guid.NewGuid()
            address.ClientGUID = person.ClientGUID
            address.AddressTypeGUID = home
            ' The pipe in this line is HL7's field separator, so it must reach PID escaped as \F\.
            address.AddressLine1 = "1 Main St|Unit 2"
            address.AddressLine2 = ""
            client.Address.AddAddressRow(address)

            Dim referrers As New ReferrersDataSet()
            Dim recipient As ReferrersDataSet.ReferrersRow = referrers.Referrers.NewReferrersRow()
            recipient.ReferrerGUID = Guid.NewGuid()
            recipient.ReferrerLastName = "Jones"
            recipient.ReferrerFirstName = "Amy"
            recipient.ReferrerTitleDescription = "Dr"
            recipient.ReferrerSuburb = "Carlton"
            recipient.MedicalObjectsUserID = "MO123"
            referrers.Referrers.AddReferrersRow(recipient)

            Dim sender As New vellaLix.Data.Users(New UnitOfWork(XpoDefault.DataLayer)) With {
                .UserLastName = "Smith", .UserFirstname = "Sam", .UserMedicalObjectsID = "PR9"}

            ' The arguments are the client, the recipient, the sender, the sending facility
            ' "Clinic", the receiving application "MO", "AU", the message id, the RTF letter and
            ' the drop folder; the result "OK" is the success value.
            Dim result As String = New LORRORIA.HL7_MedicalObjects().ProcessREFI12(client, recipient, sender, "Clinic", "MO", "AU", "msg-1", "{\rtf1 Dear Dr Jones}", _drop)

            Assert.Equal("OK", result)
            ' The file is named from the client's last and first names; segments end with a
            ' carriage return, so splitting leaves an empty last element.
            Dim lines() As String = File.ReadAllText(Directory.GetFiles(_drop, "CitizenJane_*.hl7").Single()).Split(ControlChars.Cr)
            ' Segment order by name; the first PRD is followed by the referred-to provider's PRD,
            ' and the final "" comes from the trailing carriage return.
            Assert.Equal({"MSH", "RF1", "PRD", "PRD", "PID", "OBR", "OBX", ""}, lines.Select(Function(l) l.Split("|"c)(0)).ToArray())
            ' After the ^~\& encoding characters come the sending application, the facility
            ' "Clinic", the receiving application "MO", and the referrer's suburb as the receiving
            ' facility.
            Assert.StartsWith("MSH|^~\&|vellaLix|Clinic|MO|Carlton|", lines(0))
            Assert.Contains("|REF^I12^REF_I12|msg-1|P|2.3.1", lines(0))
            ' The referred-to provider, named last^first^^^title, is identified by its
            ' Medical-Objects user id tagged PROV#.
            Assert.Equal("PRD|RT^Referred to Provider^HL70286|Jones^Amy^^^Dr|||||MO123^PROV#", lines(3))
            ' The date of birth is written as yyyyMMdd, 1970-02-03 becoming 19700203, and the
            ' address's pipe is escaped as \F\.
            Assert.Equal("PID|1||||Citizen^Jane^^^Ms||19700203|F|||1 Main St\F\Unit 2", lines(4))
            ' The RTF's backslash is HL7's escape character, so {\rtf1 becomes {\E\rtf1.
            Assert.Equal("OBX|1|FT|RTF^Rich Text|1|{\E\rtf1 Dear Dr Jones}", lines(6))
        End Sub

        ' A home address with a postcode: both senders give its suburb and postcode in PID's address (ReferralNet
        ' keeps its message in the temp folder before sending; no service answers here).
        <Fact>
        Public Sub HomePostcodeIsSentInThePatientAddress()
            ' Committed so the postcode row exists in the database when the program looks up the
            ' address's PostcodeGUID.
            Dim uow As New UnitOfWork(XpoDefault.DataLayer)
            Dim carlton As New vellaLix.Data.Postcode(uow) With {.Suburb = "Carlton", .Postcode_ = "3053"}
            uow.CommitChanges()
            Dim client As New ClientDetailsDataSet()
            Dim person As ClientDetailsDataSet.ClientRow = client.Client.NewClientRow()
            person.ClientGUID = Guid.NewGuid()
            person.LastName = "Pc"
            ' A random first name makes the ReferralNet file's name unique in the shared temp
            ' folder, so the search below can match exactly one file.
            person.FirstName = person.ClientGUID.ToString("N")
            client.Client.AddClientRow(person)
            Dim address As ClientDetailsDataSet.AddressRow = client.Address.NewAddressRow()
            address.AddressGUID = Guid.NewGuid()
            address.ClientGUID = person.ClientGUID
            address.AddressTypeGUID = uow.FindObject(Of vellaLix.Data.AddressType)(DevExpress.Data.Filtering.CriteriaOperator.Parse("AddressType_ = 'Home'")).AddressTypeGUID
            address.AddressLine1 = "1 Main St"
            address.AddressLine2 = ""
            address.PostcodeGUID = carlton.PostcodeGUID
            client.Address.AddAddressRow(address)
            Dim referrers As New ReferrersDataSet()
            Dim recipient As ReferrersDataSet.ReferrersRow = referrers.Referrers.NewReferrersRow()
            recipient.ReferrerGUID = Guid.NewGuid()
            recipient.ReferrerLastName = "Jones"
            recipient.ReferrerFirstName = "Amy"
            recipient.ReferrerTitleDescription = "Dr"
            recipient.ReferrerSuburb = "Carlton"
            recipient.MedicalObjectsUserID = "MO123"
            referrers.Referrers.AddReferrersRow(recipient)
            Dim sender As New vellaLix.Data.Users(uow) With {.UserLastName = "Smith", .UserFirstname = "Sam"}

            Call New LORRORIA.HL7_MedicalObjects().ProcessREFI12(client, recipient, sender, "Clinic", "MO", "AU", "msg-1", "{\rtf1 Hi}", _drop)
            ' The ReferralNet sender writes its message to the temp folder before it sends; with
            ' no service listening, only that file is checked and the result is ignored.
            Call New LORRORIA.HL7_ReferralNet().ProcessREFI12("clinic", "secret", "", client, recipient, sender, "Clinic", "ReferralNet", "AU", "msg-2", "{\rtf1 Hi}")

            ' One file per sender: the only file in the drop folder, and the ReferralNet file in
            ' the temp folder.
            For Each sent As String In {Directory.GetFiles(_drop).Single(), Directory.GetFiles(Path.GetTempPath(), "Pc" & person.FirstName & "_*.hl7").Single()}
                ' The PID address: street, an empty component, the postcode's suburb, an empty
                ' component, then the postcode.
                Assert.Contains("|1 Main St^^Carlton^^3053", File.ReadAllText(sent))
                ' The temp-folder file lies outside _folder, so Dispose would not remove it.
                File.Delete(sent)
            Next
        End Sub

        ' Each "Aboriginal & TSI" in the ATAPS panel's referral type list stores the value its referrer list is chosen by.
        <Fact>
        Public Sub AtapsAboriginalReferralTypeStoresTheValueItsReferrersAreChosenBy()
            Using panel As New DORRATRO.ATAPS_Main()
                ' Searches the panel's whole control tree for the referral type editor by name and
                ' takes its list items.
                Dim items = CType(panel.Controls.Find("AtapS_referral_type1", True).Single(), DevExpress.XtraEditors.ImageComboBoxEdit).Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem)()
                Assert.All(items.Where(Function(item) item.Description = "Aboriginal & TSI"), Sub(item) Assert.Equal("Aboriginal & TSI", item.Value))
            End Using
        End Sub

    End Class

End Namespace
