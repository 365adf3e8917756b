' Fills the practitioner list once, in the constructor, through a factory-supplied adapter and
' hands the dataset to the dialog view; no presenter state is kept.
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports vellaLix.MPBF

Public Class SelectPractitionerDialogPresenter
	Public Sub New(ByVal _view As ISelectPractitionerDialog)
		Dim dsPractitioners As dpPractitionerListDataSet
		Dim daPractitioners As IdpPractitionerListDataAdapter

		daPractitioners = DataAdapterFactory.GetdpPractitionerListDataAdapter
		dsPractitioners = New dpPractitionerListDataSet
		daPractitioners.Fill(dsPractitioners, True)

		_view.PractitionerList = dsPractitioners
	End Sub
End Class
