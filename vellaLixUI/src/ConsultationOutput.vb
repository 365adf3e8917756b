Imports vellaLix.MPBF
Imports System.Data.SqlServerCe
Imports DevExpress.XtraReports.UI

Public Class ConsultationOutput

  Private _appointments As dpClientAppointmentsDataSet.AppointmentsDataTable
  ''' <summary>
  ''' Column 1 holds the question title and column 2 the name of its column in the Consultation
  ''' table.
  ''' </summary>
  Private _fieldList As DataTable

  Public Sub New(ClientName As String, FieldList As DataTable, AppointmentsTable As dpClientAppointmentsDataSet.AppointmentsDataTable)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Dim layoutFile As String = IO.Path.Combine(My.MyApplication.LANNEVEL.TemplateLocation, "ConsultationOutput.repx")

    'Load the saved layout if it exists.
    If My.Computer.FileSystem.FileExists(layoutFile) Then LoadLayout(layoutFile)

    _fieldList = FieldList

    _appointments = AppointmentsTable

    ' Kept after LoadLayout so the saved layout's texts do not replace these values.
    PopulateDetails()
    PracticeAndClientName(ClientName)

  End Sub

  Private Sub PracticeAndClientName(ClientName As String)

    lblPracticeName.Text = My.MyApplication.LANNEVEL.PracticeName
    lblClientName.Text = ClientName

  End Sub

  Private Sub PopulateDetails()

    ' Removing the designer's sample rows keeps count equal to the number of rows in tblDetails,
    ' so count can be used as the next row's index.
    tblDetails.Rows.Clear()
    tblDetails.CanGrow = True
    tblDetails.CanShrink = True

    tblDetails.BeginInit()

    Dim count As Integer = 0
    Dim consultationDs As ConsultationDataSet

    Dim consultationCa As IConsultationDataAdapter = DataAdapterFactory.GetConsultationDataAdapter

    For Each appointmentRow As dpClientAppointmentsDataSet.AppointmentsRow In _appointments

      'Retrieve the consultation linked to the appointment
      Dim appointmentGUID = appointmentRow.AppointmentGUID
      consultationDs = New ConsultationDataSet
      consultationCa.FillByAppointmentGUID(consultationDs, appointmentGUID)

      With consultationDs.Consultation

        ' Only an appointment with exactly one consultation is printed; with none or several, even
        ' its date is left out.
        If .Rows.Count = 1 Then

          Dim consultationDate As XRTableRow = New XRTableRow
          Dim consultationDateCell As XRTableCell = New XRTableCell
          
          consultationDate.Cells.Add(consultationDateCell)
          consultationDate.Styles.Style = styleApptDate

          tblDetails.Rows.Add(consultationDate)

          ' The date follows the current culture's long date format.
          tblDetails.Rows(count).Cells(0).Text = appointmentRow.AppointmentStartTime.ToLongDateString
          count += 1

          Dim countMemory = count

          'iter through the output fields and retrieve the appropriate answers
          For Each dr As DataRow In _fieldList.Rows

            'Get the answer (where relevant) from the consultation datarow later
            'Get the field name data column name
            Dim fieldDataColumn As String = dr(2).ToString

            'Get the consultation answer
            If Not IsDBNull(consultationDs.Consultation(0)(fieldDataColumn)) Then

              ' An answer of "0" is treated like an empty one and its question is skipped.
              If consultationDs.Consultation(0)(fieldDataColumn).ToString <> "" AndAlso consultationDs.Consultation(0)(fieldDataColumn).ToString <> "0" Then

                'Write the field name into a new table row
                Dim fieldName As XRTableRow = New XRTableRow
                Dim fieldNameCell As XRTableCell = New XRTableCell
                fieldName.Cells.Add(fieldNameCell)
                fieldName.Styles.Style = styleFieldName
                tblDetails.Rows.Add(fieldName)
                tblDetails.Rows(count).Cells(0).Text = dr(1).ToString

                'Create a new table row for the field
                Dim fieldRow As XRTableRow = New XRTableRow()
                Dim fieldCell As XRTableCell = New XRTableCell()
                fieldCell.WordWrap = True
                fieldCell.Multiline = True
                fieldCell.CanGrow = True
                fieldRow.Styles.Style = styleContent
                fieldRow.Cells.Add(fieldCell)
                'Add the row to the details table
                fieldRow.CanGrow = True
                tblDetails.Rows.Add(fieldRow)

                ' The title row just added sits at count, so the answer goes in the row after it.
                tblDetails.Rows(count + 1).Cells(0).Text = consultationDs.Consultation(0)(fieldDataColumn).ToString
                count += 2

              End If ' Containing db item is something
            End If ' Is db object null

          Next

          ' If count has not moved since the date row, no answer rows were added.
          If count = countMemory Then

            Dim noData As XRTableRow = New XRTableRow()
            Dim noDataCell As XRTableCell = New XRTableCell()
            noDataCell.WordWrap = True
            noData.Styles.Style = styleContent
            noData.Cells.Add(noDataCell)
            'Add the row to the details table
            tblDetails.Rows.Add(noData)
            tblDetails.Rows(count).Cells(0).Text = "No data entered for this Consultation"
            count += 1

          End If

        End If

      End With

    Next

    Me.tblDetails.EndInit()

  End Sub


End Class
