' Builds a flat table with one row per client for export. The client rows come from the records
' shown in the view's grid, or from every client when the view supplies no grid, and optional
' email, address and phone columns are then merged onto them. The constructor loads the address
' and phone type lists into the view. ProcessContactDetails must run its steps in order:
' GetClientGUIDList sets ClientGuidList, GetClientList fills dtClients from it, and each Process
' method queries detail rows and passes them to AppendDataTable, which adds columns to dtClients
' and copies values onto the matching client rows.
Imports System
Imports System.Data
Imports vellaLix.MPBF
Imports System.Text
Imports vellaLix.Core

Public Class ContactDetailExport

   ''' <summary>
   ''' Grid taken from the view; Nothing means stand alone mode, where every query runs over all
   ''' clients instead of a GUID list.
   ''' </summary>
   Private gv As DevExpress.XtraGrid.Views.Grid.GridView

   Private _view As IContactDetailExport

   Public Sub New(view As IContactDetailExport)
      _view = view
      gv = view.gView
      Init()
   End Sub

   Private Sub Init()
      GetAddressTypeList()
      GetPhoneTypeList()
   End Sub

   Private Sub GetAddressTypeList()
      Dim adpt As IAddressTypeDataAdapter = DataAdapterFactory.GetAddressTypeDataAdapter
      Dim dset As New AddressTypeDataSet
      adpt.Fill(dset)
      _view.AddressTypeList = dset
   End Sub

   Private Sub GetPhoneTypeList()
      Dim adpt As IPhoneTypeDataAdapter = DataAdapterFactory.GetPhoneTypeDataAdapter
      Dim dset As New PhoneTypeDataSet
      adpt.Fill(dset)
      _view.PhoneTypeList = dset
   End Sub

   ''' <summary>
   ''' Entries of addressTypeList and phoneTypeList are placed verbatim into the SQL, so each must
   ''' already be a valid SQL value for the type GUID column; emailsAll keeps every email only when
   ''' it is exactly "All", otherwise only primary emails.
   ''' </summary>
   Public Sub ProcessContactDetails(ByVal incEmail As Boolean,
                                    ByVal emailsAll As String,
                                    ByVal incAddress As Boolean,
                                    ByVal addressTypeList As List(Of String),
                                    ByVal incPhone As Boolean,
                                    ByVal primaryPhoneOnly As Boolean,
                                    ByVal phoneTypeList As List(Of String))

      ' ClientGuidList must be set first, because the Process methods read the property rather
      ' than taking it as an argument.
      ClientGuidList = GetClientGUIDList()

      GetClientList(ClientGuidList)

      If (incEmail) Then
         ProcessEmail(emailsAll)
      End If

      If (incAddress) Then
         ProcessAddress(addressTypeList)
      End If

      If (incPhone) Then
         ProcessPhone(primaryPhoneOnly, phoneTypeList)
      End If

      ' If the grid had no rows, GetClientList returned early, so dtClients still holds what it
      ' held before this call (Nothing on first use).
      _view.ContactDetailList = dtClients

   End Sub

   Public Property ClientGuidList As String

   ''' <summary>
   ''' Returns a SQL IN list of the grid rows' ClientGUID values, e.g. GUIDs A and B give "('A',
   ''' 'B')"; returns an empty string when there is no grid or it has no data rows, and callers test
   ''' that length.
   ''' </summary>
   Private Function GetClientGUIDList() As String

      ' return immediately if in "stand alone" mode
      ' where there is no grid view populated with
      ' selected records
      If Not IsNothing(gv) Then
         gv.ExpandAllGroups()
         If gv.DataRowCount = 0 Then
            Return ""
         End If
      Else
         Return ""
      End If

      Dim sGUIDList As New StringBuilder
      sGUIDList.Append("(")

      Dim myRow As DataRowView

      For r As Integer = 0 To _view.gView.DataRowCount - 1
         myRow = DirectCast(gv.GetRow(r), DataRowView)
         sGUIDList.Append(String.Format("'{0}', ", myRow.Item("ClientGUID")))
      Next

      ' remove trailing ", " string
      ' can't do this in the orginal loop as datarow returns ", " for last loop
      sGUIDList.Remove(sGUIDList.Length - 2, 2)
      sGUIDList.Append(")")
      
      ' RETURN STRING
      Return sGUIDList.ToString

   End Function

   ''' <summary>
   ''' Fills dtClients with names, inactive and mailing list flags and practitioner name per client,
   ''' ordered by ClientGUID; the left join keeps clients with no matching user.
   ''' </summary>
   Private Sub GetClientList(ClientGUIDList As String)

      ' return immediately if in "stand alone" mode
      ' where there is no grid view populated with
      ' selected records
      If Not IsNothing(gv) Then
         ' An empty list only ends early when a grid exists; in stand alone mode the list is
         ' always empty and the unfiltered query runs instead.
         If Len(ClientGUIDList) = 0 Then
            Return
         End If
      End If

      Dim sql As String
      Dim dtBuilder As New DataTableBuilder

      If Not IsNothing(gv) Then
         sql = String.Format("SELECT Client.ClientGUID, Client.FirstName, Client.LastName, Client.LastName + ', ' + Client.FirstName AS ClientLastFirstName, Client.FirstName + ' ' + Client.LastName AS ClientFirstLastName, Client.Deceased AS Inactive, Client.MailingList, Users.UserFirstname + ' ' + Users.UserLastName AS Practitioner FROM  Client LEFT OUTER JOIN Users ON Client.ClientPractitionerID = Users.UserID WHERE ClientGUID IN {0} ORDER BY Client.ClientGUID", ClientGUIDList)
      Else
         sql = "SELECT Client.ClientGUID, Client.FirstName, Client.LastName, Client.LastName + ', ' + Client.FirstName AS ClientLastFirstName, Client.FirstName + ' ' + Client.LastName AS ClientFirstLastName, Client.Deceased AS Inactive, Client.MailingList, Users.UserFirstname + ' ' + Users.UserLastName AS Practitioner FROM  Client LEFT OUTER JOIN Users ON Client.ClientPractitionerID = Users.UserID ORDER BY Client.ClientGUID"
      End If

      dtClients = dtBuilder.GetDataTable(sql)

   End Sub

   Private Sub ProcessEmail(EmailsAll As String)

      If Not IsNothing(gv) Then
         If Len(ClientGuidList) = 0 Then
            Return
         End If
      End If

      Dim sql As String
      Dim dtBuilder As New DataTableBuilder

      If Not IsNothing(gv) Then
         Select Case EmailsAll
            Case "All"
               ' _clientguidList is the backing field of the ClientGuidList auto property (VB
               ' names are case-insensitive), so it holds the same value.
               sql = String.Format("SELECT ClientGUID, EmailAddress FROM Email WHERE ClientGUID IN {0} ORDER BY ClientGUID", _clientguidList)
            Case Else
               sql = String.Format("SELECT ClientGUID, EmailAddress FROM Email WHERE ClientGUID IN {0} AND PrimaryEmail = 1 ORDER BY ClientGUID", _clientguidList)
         End Select
      Else
         Select Case EmailsAll
            Case "All"
               sql = "SELECT ClientGUID, EmailAddress FROM Email ORDER BY ClientGUID"
            Case Else
               sql = "SELECT ClientGUID, EmailAddress FROM Email WHERE PrimaryEmail = 1 ORDER BY ClientGUID"
         End Select
      End If
      
      dtEmail = dtBuilder.GetDataTable(sql)

      ' No prefix is passed, so AppendDataTable joins several addresses of one client into a
      ' single EmailAddress cell separated by "; ".
      AppendDataTable(dtEmail)

   End Sub

   Private Sub ProcessAddress(addressTypeList As List(Of String))

      If Not IsNothing(gv) Then
         If Len(ClientGuidList) = 0 Then
            Return
         End If
      End If

      Dim sql As String
      Dim dtBuilder As DataTableBuilder

      ' One query and one set of columns per address type; an empty list adds no address columns.
      For Each addressType As String In addressTypeList
         If Not IsNothing(gv) Then
            sql = String.Format("SELECT Address.ClientGUID, AddressType.AddressType, Address.AddressLine1, Address.AddressLine2, Postcode.Suburb, Postcode.Postcode, StateRegion.StateRegion FROM Address INNER JOIN AddressType ON Address.AddressTypeGUID = AddressType.AddressTypeGUID INNER JOIN  Postcode ON Address.PostcodeGUID = Postcode.PostcodeGUID INNER JOIN StateRegion ON Postcode.StateID = StateRegion.StateID WHERE Address.AddressTypeGUID = {0} AND Address.ClientGUID IN {1}", addressType, ClientGuidList)
         Else
            sql = String.Format("SELECT Address.ClientGUID, AddressType.AddressType, Address.AddressLine1, Address.AddressLine2, Postcode.Suburb, Postcode.Postcode, StateRegion.StateRegion FROM Address INNER JOIN AddressType ON Address.AddressTypeGUID = AddressType.AddressTypeGUID INNER JOIN  Postcode ON Address.PostcodeGUID = Postcode.PostcodeGUID INNER JOIN StateRegion ON Postcode.StateID = StateRegion.StateID WHERE Address.AddressTypeGUID = {0}", addressType)
         End If

         dtBuilder = New DataTableBuilder
         dtAddress = dtBuilder.GetDataTable(sql)
         ' The "Address" prefix names new columns after the first row's AddressType text, e.g.
         ' Home gives HomeAddressLine1; two types with the same text would add one column name
         ' twice, which DataColumnCollection.Add rejects.
         AppendDataTable(dtAddress, "Address")
      Next

   End Sub

   Private Sub ProcessPhone(primaryPhoneOnly As Boolean, phoneTypeList As List(Of String))

      ' return immediately if in "stand alone" mode
      ' where there is no grid view populated with
      ' selected records
      If Not IsNothing(gv) Then
         If Len(ClientGuidList) = 0 Then
            Return
         End If
      End If

      Dim sql As String
      Dim dtBuilder As DataTableBuilder

      ' With primaryPhoneOnly the type list is ignored and columns are added unprefixed (PhoneNo,
      ' PhoneType and so on); a client with several primary phones keeps the last row copied.
      If primaryPhoneOnly Then
         If Not IsNothing(gv) Then
            sql = String.Format("SELECT Phone.ClientGUID, Phone.PhoneNo, Phone.PhoneExtension, Phone.PrimaryPhone, PhoneType.PhoneType FROM Phone INNER JOIN PhoneType ON Phone.PhoneTypeGUID = PhoneType.PhoneTypeGUID WHERE Phone.PrimaryPhone = 1 AND Phone.ClientGUID IN {0}", ClientGuidList)
         Else
            sql = "SELECT Phone.ClientGUID, Phone.PhoneNo, Phone.PhoneExtension, Phone.PrimaryPhone, PhoneType.PhoneType FROM Phone INNER JOIN PhoneType ON Phone.PhoneTypeGUID = PhoneType.PhoneTypeGUID WHERE Phone.PrimaryPhone = 1"
         End If

         dtBuilder = New DataTableBuilder
         dtPhone = dtBuilder.GetDataTable(sql)
         AppendDataTable(dtPhone)

      Else
         For Each phoneType As String In phoneTypeList
            If Not IsNothing(gv) Then
               sql = String.Format("SELECT Phone.ClientGUID, Phone.PhoneNo, Phone.PhoneExtension, Phone.PrimaryPhone, PhoneType.PhoneType FROM Phone INNER JOIN PhoneType ON Phone.PhoneTypeGUID = PhoneType.PhoneTypeGUID WHERE Phone.PhoneTypeGUID = {0} AND Phone.ClientGUID IN {1}", phoneType, ClientGuidList)
            Else
               sql = String.Format("SELECT Phone.ClientGUID, Phone.PhoneNo, Phone.PhoneExtension, Phone.PrimaryPhone, PhoneType.PhoneType FROM Phone INNER JOIN PhoneType ON Phone.PhoneTypeGUID = PhoneType.PhoneTypeGUID WHERE Phone.PhoneTypeGUID = {0}", phoneType)
            End If

            dtBuilder = New DataTableBuilder
            dtPhone = dtBuilder.GetDataTable(sql)
            ' Prefixed by the type text as with addresses, so each phone type gets its own column
            ' set, e.g. MobilePhoneNo.
            AppendDataTable(dtPhone, "Phone")
         Next
      End If

   End Sub

   ''' <summary>
   ''' Merges detail rows into dtClients by ClientGUID. Every column except ClientGUID is added,
   ''' prefixed by the trimmed type name of the first row when PrefixToAdd is "Address" or "Phone";
   ''' all rows of one call share that type because each query filters on a single type GUID. A null
   ''' or empty table adds nothing. Each detail row is compared with every client row.
   ''' </summary>
   Private Sub AppendDataTable(dt As DataTable, Optional PrefixToAdd As String = "")

      If Not IsNothing(dt) Then
         If dt.Rows.Count = 0 Then Return

         Dim PhoneType As String
         Select Case PrefixToAdd
            Case "Address"
               PhoneType = Trim(dt.Rows(0)("AddressType"))
            Case "Phone"
               PhoneType = Trim(dt.Rows(0)("PhoneType"))
            Case Else
               PhoneType = ""
         End Select

         For Each dc As DataColumn In dt.Columns
            If String.Compare(dc.ColumnName, "ClientGUID") <> 0 Then

               If String.Compare(PhoneType, "") = 0 Then
                  ' Type.GetType on the full type name gives the new column the same framework
                  ' data type as the source column.
                  dtClients.Columns.Add(dc.ColumnName, Type.GetType(dc.DataType.ToString))
               Else
                  dtClients.Columns.Add(PhoneType & dc.ColumnName, Type.GetType(dc.DataType.ToString))
               End If

            End If
         Next

         For Each dr As DataRow In dt.Rows
            For Each drClient As DataRow In dtClients.Rows
               If dr("ClientGUID").Equals(drClient.Item("ClientGUID")) Then

                  For Each dc As DataColumn In dt.Columns
                     If String.Compare(dc.ColumnName, "ClientGUID") <> 0 Then

                        If String.Compare(PhoneType, "") = 0 Then
                           ' Only EmailAddress accumulates: the first email fills a null cell and
                           ' later ones are appended, e.g. a@x then b@x gives "a@x; b@x". Every
                           ' other column is overwritten, so the last matching row wins.
                           If String.Compare(dc.ColumnName, "EmailAddress") = 0 AndAlso Not IsDBNull(drClient.Item(dc.ColumnName)) Then
                              drClient.Item(dc.ColumnName) = drClient.Item(dc.ColumnName).ToString & "; " & dr.Item(dc.ColumnName).ToString
                           Else
                              drClient.Item(dc.ColumnName) = dr.Item(dc.ColumnName)
                           End If
                        Else
                           drClient.Item(PhoneType & dc.ColumnName) = dr.Item(dc.ColumnName)
                        End If

                     End If
                  Next
               Else
                  Continue For
               End If
            Next
         Next
      End If

   End Sub


   ''' <summary>
   ''' Client rows that each Process step extends; replaced whenever GetClientList runs its query.
   ''' </summary>
   Public Property dtClients As DataTable

   ''' <summary>
   ''' These hold the last detail query result of each kind; for address and phone types only the
   ''' last type's rows remain.
   ''' </summary>
   Public Property dtEmail As DataTable

   Public Property dtAddress As DataTable

   Public Property dtPhone As DataTable

End Class
