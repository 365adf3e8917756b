' Lets a user reset the stored next invoice or payment number for a location. The prompting
' overload collects and confirms the number, then calls the saving overload, which inserts or
' updates the matching GeneralLedgerNextID row.
Option Explicit On
Imports vellaLix.MPBF
Imports vellaLix.Data
Imports DevExpress.XtraEditors
Imports System.Windows.Forms

Public Class InvoiceNumberUpdater

  Public Sub New()

  End Sub

  ''' <summary>
  ''' Asks for the next number and saves it only after the user answers Yes. Empty input, or input
  ''' that is not a whole number in Integer range, exits without a message. LocationID defaults to -1.
  ''' </summary>
  Public Sub ProcessNewID(ByVal TransactionTypeID As TransactionType, Optional ByVal LocationID As Integer = -1)

    Dim strInvoiceNumber As String
    Dim intInvoiceNumber As Integer
    Dim strTransactionType As String = String.Empty

    ' Any other transaction type leaves the label empty, so the prompt and confirmation show a
    ' blank type name.
    Select Case TransactionTypeID
      Case TransactionType.Invoice
        strTransactionType = "Invoice"
      Case TransactionType.Payment
        strTransactionType = "Payment"
    End Select

    strInvoiceNumber = InputBox(String.Format("Enter the next {0} Number", strTransactionType), String.Format("{0} number update", strTransactionType))
    If strInvoiceNumber = String.Empty Then
      Exit Sub
    ElseIf Not Integer.TryParse(strInvoiceNumber, Globalization.NumberStyles.Number, Nothing, intInvoiceNumber) Then
      Exit Sub
    End If

    Dim mResult As DialogResult = XtraMessageBox.Show(String.Format("Important! - This process will change the Next {0} Number in your database to {1}." & vbNewLine & "Click 'Yes' to proceed with the change or 'No' to cancel the operation.", strTransactionType, strInvoiceNumber), "Confirm Invoice ID Change", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
    If mResult = DialogResult.Yes Then
      ' The Integer third argument selects the saving overload; an omitted LocationID is saved as
      ' location -1.
      ProcessNewID(TransactionTypeID, LocationID, intInvoiceNumber)
      Logger.Log("GeneralLedgerNextID", "U", Nothing, String.Format("NextID for LocationID {0} set to {1}", LocationID, strInvoiceNumber))
    End If
  End Sub

  Public Sub ProcessNewID(ByVal TransactionTypeID As TransactionType, ByVal LocationID As Integer, ByVal newID As Integer)
    Dim da As IGeneralLedgerNextIDDataAdapter = DataAdapterFactory.GetGeneralLedgerNextIDDataAdapter
    Dim ds As New GeneralLedgerNextIDDataSet

    da.FillByGLNextIDTransactionTypeIDGLNextIDLocationID(ds, TransactionTypeID, LocationID)

    With ds
      ' With no row yet for this type and location, one is created; otherwise GLNextID is
      ' overwritten on the first matching row and its other columns are kept.
      If .GeneralLedgerNextID.Rows.Count = 0 Then
        Dim drNextID As GeneralLedgerNextIDDataSet.GeneralLedgerNextIDRow = .GeneralLedgerNextID.NewGeneralLedgerNextIDRow
        With drNextID
          .GLNextIDLocationID = LocationID
          .GLNextIDTransactionTypeID = TransactionTypeID
          .GLNextID = newID
        End With
        .GeneralLedgerNextID.AddGeneralLedgerNextIDRow(drNextID)
      Else
        With .GeneralLedgerNextID(0)
          .GLNextID = newID
        End With
      End If
    End With

    ' Writes whichever insert or change was made above.
    da.Update(ds)

  End Sub

End Class
