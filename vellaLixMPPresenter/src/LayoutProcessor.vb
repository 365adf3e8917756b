' Builds field pick lists as DataTables with ID, Field (display text) and FieldName (internal
' name) columns. The rows come either from a serialized layout file or from another DataTable's
' columns. The layout readers load the XML and walk its LayoutControlItem entries, choosing items
' by the first two letters of Name and by whether Name and Text differ. SplitCamelCase produces
' the display text, and IDs number rows in the order they are added. Load and parse failures are
' shown in a message box instead of being thrown.
Imports System.Xml
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Public Class LayoutProcessor


    ''' <summary>
    ''' Lists layout items whose Text differs from their Name, keeping only the prefixes of the
    ''' requested section. Any other section value yields an empty table.
    ''' </summary>
    Public Function GetFieldListFromLayoutFile(ByVal section As ApplicationEnums.ClientDetailsSection,
                                               ByVal LayoutFileLocation As String,
                                               Optional ByVal Sorted As Boolean = True) As DataTable

        Dim dt As DataTable = New DataTable
        Dim dcID As DataColumn = New DataColumn("ID", System.Type.GetType("System.Int32"))
        Dim dcField As DataColumn = New DataColumn("Field", System.Type.GetType("System.String"))
        Dim dcFieldName As DataColumn = New DataColumn("FieldName", System.Type.GetType("System.String"))
        dt.Columns.Add(dcID)
        dt.Columns.Add(dcField)
        dt.Columns.Add(dcFieldName)


        Dim XM As XmlDocument = New XmlDocument
        ' With no resolver, loading cannot fetch external DTDs or entities.
        XM.XmlResolver = Nothing
        Dim XmlNodes As XmlNodeList
        Try
            XM.Load(LayoutFileLocation)
            Dim pos As Integer = 0

            ' Each child property under the root's Items property is one layout item, holding
            ' TypeName, Name and Text as nested property elements.
            XmlNodes = XM.SelectNodes("XtraSerializer/property[@name = ""Items""]/property")
            For Each xelement As XmlNode In XmlNodes
                ' If an item lacks TypeName, Name or Text, SelectSingleNode returns Nothing. The
                ' resulting exception ends the loop in the Catch, and rows added before that point
                ' are kept.
                If xelement.SelectSingleNode("property[@name = ""TypeName""]").InnerText = "LayoutControlItem" Then
                    Dim rName As XmlNode = xelement.SelectSingleNode("property[@name = ""Name""]")
                    Dim rText As XmlNode = xelement.SelectSingleNode("property[@name = ""Text""]")
                    ' For example, an item named HTOccupationDetails with Text 'OccupationDetails'
                    ' passes for ClientHistory and becomes Field 'Occupation Details'. Items whose
                    ' Text equals Name are left to GetUnusedFieldListFromLayoutFile.
                    If rName.InnerText <> rText.InnerText Then
                        Dim prefix As String = Left(rName.InnerText, 2)
                        Select Case section
                            Case ApplicationEnums.ClientDetailsSection.ClientHistory
                                Select Case prefix
                                    Case "HT", "HN", "HB", "HD"
                                        Dim dr As DataRow = dt.NewRow()
                                        dr(dcID) = pos
                                        dr(dcField) = SplitCamelCase(rText.InnerText)
                                        dr(dcFieldName) = rName.InnerText
                                        dt.Rows.Add(dr)
                                        ' pos counts only added rows, so IDs run 0, 1, 2 without
                                        ' gaps however many items are skipped.
                                        pos = pos + 1
                                End Select
                            Case ApplicationEnums.ClientDetailsSection.Consultation
                                Select Case prefix
                                    Case "CT", "CN", "CB"
                                        Dim dr As DataRow = dt.NewRow()
                                        dr(dcID) = pos
                                        dr(dcField) = SplitCamelCase(rText.InnerText)
                                        dr(dcFieldName) = rName.InnerText
                                        dt.Rows.Add(dr)
                                        pos = pos + 1
                                End Select
                        End Select
                    End If
                End If

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetFieldListFromLayoutFile")
        End Try

        ' Only DefaultView is sorted; the Rows collection keeps document order, so code reading
        ' Rows directly sees unsorted data.
        If Sorted Then
            dt.DefaultView.Sort = "Field"
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Does the inverse selection: items whose Text still equals their Name, prefixed HT or CT from
    ''' both sections together. The result is always sorted by Field.
    ''' </summary>
    Public Function GetUnusedFieldListFromLayoutFile(ByVal LayoutFileLocation As String) As DataTable
        Dim dt As DataTable = New DataTable
        Dim dcID As DataColumn = New DataColumn("ID", System.Type.GetType("System.Int32"))
        Dim dcField As DataColumn = New DataColumn("Field", System.Type.GetType("System.String"))
        Dim dcFieldName As DataColumn = New DataColumn("FieldName", System.Type.GetType("System.String"))
        dt.Columns.Add(dcID)
        dt.Columns.Add(dcField)
        dt.Columns.Add(dcFieldName)

        Dim XM As XmlDocument = New XmlDocument
        XM.XmlResolver = Nothing
        Dim XmlNodes As XmlNodeList
        Try
            XM.Load(LayoutFileLocation)

            Dim pos As Integer = 0
            XmlNodes = XM.SelectNodes("XtraSerializer/property[@name = ""Items""]/property")
            For Each xelement As XmlNode In XmlNodes
                If xelement.SelectSingleNode("property[@name = ""TypeName""]").InnerText = "LayoutControlItem" Then
                    Dim rName As XmlNode = xelement.SelectSingleNode("property[@name = ""Name""]")
                    Dim rText As XmlNode = xelement.SelectSingleNode("property[@name = ""Text""]")
                    If rName.InnerText = rText.InnerText Then
                        Dim prefix As String = Left(rName.InnerText, 2)
                        Select Case prefix
                            Case "HT", "CT"
                                Dim dr As DataRow = dt.NewRow()
                                dr(dcID) = pos
                                dr(dcField) = SplitCamelCase(rText.InnerText)
                                dr(dcFieldName) = rName.InnerText
                                dt.Rows.Add(dr)
                                pos = pos + 1
                        End Select
                    End If
                End If

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetUnusedFieldListFromLayoutFile")
        End Try
        dt.DefaultView.Sort = "Field"
        Return dt
    End Function
    ''' <summary>
    ''' Turns a table's columns into a field list, dropping key-like columns and then appending
    ''' extra entries for the Appointments and Client tables.
    ''' </summary>
    Public Function GetFieldList(ByVal dt As DataTable) As DataTable
        Dim ldt As DataTable = New DataTable
        Dim dcID As DataColumn = New DataColumn("ID", System.Type.GetType("System.Int32"))
        Dim dcField As DataColumn = New DataColumn("Field", System.Type.GetType("System.String"))
        Dim dcFieldName As DataColumn = New DataColumn("FieldName", System.Type.GetType("System.String"))

        ldt.Columns.Add(dcID)
        ldt.Columns.Add(dcField)
        ldt.Columns.Add(dcFieldName)

        Dim pos As Integer = 0

        For Each dc As DataColumn In dt.Columns
            ' Names ending in ID are dropped, which also catches GUID columns such as ClientGUID,
            ' and so are names ending in IsCurrentReferral. A name ending in ProviderID fails the
            ' first test but is kept by the ElseIf. Right returns the whole name when it is
            ' shorter than the count.
            If Trim(Right(dc.ColumnName, 2)) <> "ID" AndAlso Trim(Right(dc.ColumnName, 17)) <> "IsCurrentReferral" Then
                Dim dr As DataRow = ldt.NewRow()
                dr(dcID) = pos
                dr(dcField) = SplitCamelCase(dc.ColumnName)
                dr(dcFieldName) = dc.ColumnName
                ldt.Rows.Add(dr)
                pos = pos + 1
            ElseIf Trim(Right(dc.ColumnName, 10)) = "ProviderID" Then
                Dim dr2 As DataRow = ldt.NewRow()
                dr2(dcID) = pos
                dr2(dcField) = SplitCamelCase(dc.ColumnName)
                dr2(dcFieldName) = dc.ColumnName
                ldt.Rows.Add(dr2)
                pos = pos + 1
            End If
        Next

        ' The appended entries are not columns of dt. pos keeps counting, so their IDs follow the
        ' column rows.
        If dt.TableName = "Appointments" Then
            Dim dr As DataRow = ldt.NewRow()
            dr(dcID) = pos
            dr(dcField) = "AppointmentDayDate"
            dr(dcFieldName) = "AppointmentDayDate"
            ldt.Rows.Add(dr)
            pos = pos + 1
        End If

        If dt.TableName = "Client" Then
            Dim dr As DataRow = ldt.NewRow()
            dr(dcID) = pos
            dr(dcField) = "Gender Expanded"
            dr(dcFieldName) = "GenderExpanded"
            ldt.Rows.Add(dr)
            pos = pos + 1
        End If
        If dt.TableName = "Client" Then
            Dim dr As DataRow = ldt.NewRow()
            dr(dcID) = pos
            dr(dcField) = "FirstAppointmentDate"
            dr(dcFieldName) = "FirstAppointmentDate"
            ldt.Rows.Add(dr)
            pos = pos + 1
        End If
        If dt.TableName = "Client" Then
            Dim dr As DataRow = ldt.NewRow()
            dr(dcID) = pos
            dr(dcField) = "NextAppointmentDate"
            dr(dcFieldName) = "NextAppointmentDate"
            ldt.Rows.Add(dr)
            pos = pos + 1
        End If
        If dt.TableName = "Client" Then
            Dim dr As DataRow = ldt.NewRow()
            dr(dcID) = pos
            dr(dcField) = "BenefitType"
            dr(dcFieldName) = "BenefitType"
            ldt.Rows.Add(dr)
            pos = pos + 1
        End If
        ' FriendlyClientID was dropped above for ending in ID and is added back here under the
        ' display name ClientID.
        If dt.TableName = "Client" Then
            Dim dr As DataRow = ldt.NewRow()
            dr(dcID) = pos
            dr(dcField) = "ClientID"
            dr(dcFieldName) = "FriendlyClientID"
            ldt.Rows.Add(dr)
            pos = pos + 1
        End If

        If dt.TableName = "Client" Then
            Dim dr As DataRow = ldt.NewRow()
            dr(dcID) = pos
            dr(dcField) = "Health Fund Member ID"
            dr(dcFieldName) = "HealthFundMemberID"
            ldt.Rows.Add(dr)
            pos = pos + 1
        End If

        ldt.DefaultView.Sort = "Field"
        Return ldt
    End Function

    ''' <summary>
    ''' Returns a fixed list of five entries with IDs 0 to 4, in that order, with no sort applied.
    ''' </summary>
    Public Function GetFieldListOfTables() As DataTable
        Dim dt As DataTable = New DataTable
        Dim dcID As DataColumn = New DataColumn("ID", System.Type.GetType("System.Int32"))
        Dim dcField As DataColumn = New DataColumn("Field", System.Type.GetType("System.String"))
        Dim dcFieldName As DataColumn = New DataColumn("FieldName", System.Type.GetType("System.String"))

        dt.Columns.Add(dcID)
        dt.Columns.Add(dcField)
        dt.Columns.Add(dcFieldName)

        Dim dr1 As DataRow = dt.NewRow()
        dr1(dcID) = 0
        dr1(dcField) = "Medical Conditions Current"
        dr1(dcFieldName) = "MedicalConditionsCurrent"

        dt.Rows.Add(dr1)

        Dim dr2 As DataRow = dt.NewRow
        dr2(dcID) = 1
        dr2(dcField) = "Medical Conditions All"
        dr2(dcFieldName) = "MedicalConditionsAll"
        dt.Rows.Add(dr2)

        Dim dr3 As DataRow = dt.NewRow
        dr3(dcID) = 2
        dr3(dcField) = "Medications Current"
        dr3(dcFieldName) = "MedicationsCurrent"
        dt.Rows.Add(dr3)

        Dim dr4 As DataRow = dt.NewRow
        dr4(dcID) = 3
        dr4(dcField) = "Medications All"
        dr4(dcFieldName) = "MedicationsAll"
        dt.Rows.Add(dr4)

        Dim dr5 As DataRow = dt.NewRow
        dr5(dcID) = 4
        dr5(dcField) = "Supplements"
        dr5(dcFieldName) = "Supplements"
        dt.Rows.Add(dr5)

        Return dt

    End Function
    ''' <summary>
    ''' Puts a space before every uppercase A to Z letter and trims the leading space. For example,
    ''' 'HealthFundMemberID' becomes 'Health Fund Member I D', because consecutive capitals split
    ''' letter by letter.
    ''' </summary>
    Public Function SplitCamelCase(ByVal input As String) As String
        Return Regex.Replace(input, "([A-Z])", " $1", RegexOptions.Compiled).Trim()
    End Function

    ''' <summary>
    ''' Uses the same traversal as GetFieldListFromLayoutFile but keeps only CN items whose Text
    ''' differs from their Name, in either section. The result is not sorted.
    ''' </summary>
    Public Function GetNumericFieldListFromLayoutFile(ByVal LayoutFileLocation As String) As DataTable

        Dim dt As DataTable = New DataTable
        Dim dcID As DataColumn = New DataColumn("ID", System.Type.GetType("System.Int32"))
        Dim dcField As DataColumn = New DataColumn("Field", System.Type.GetType("System.String"))
        Dim dcFieldName As DataColumn = New DataColumn("FieldName", System.Type.GetType("System.String"))
        dt.Columns.Add(dcID)
        dt.Columns.Add(dcField)
        dt.Columns.Add(dcFieldName)


        Dim XM As XmlDocument = New XmlDocument
        XM.XmlResolver = Nothing
        Dim XmlNodes As XmlNodeList
        Try
            XM.Load(LayoutFileLocation)
            Dim pos As Integer = 0

            XmlNodes = XM.SelectNodes("XtraSerializer/property[@name = ""Items""]/property")
            For Each xelement As XmlNode In XmlNodes
                If xelement.SelectSingleNode("property[@name = ""TypeName""]").InnerText = "LayoutControlItem" Then
                    Dim rName As XmlNode = xelement.SelectSingleNode("property[@name = ""Name""]")
                    Dim rText As XmlNode = xelement.SelectSingleNode("property[@name = ""Text""]")
                    If rName.InnerText <> rText.InnerText Then
                        Dim prefix As String = Left(rName.InnerText, 2)
                        Select Case prefix
                            Case "CN"
                                Dim dr As DataRow = dt.NewRow()
                                dr(dcID) = pos
                                dr(dcField) = SplitCamelCase(rText.InnerText)
                                dr(dcFieldName) = rName.InnerText
                                dt.Rows.Add(dr)
                                pos = pos + 1
                        End Select
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GetNumericFieldListFromLayoutFile")
        End Try

        Return dt
    End Function

End Class
