''' <summary>
''' A dialog that gathers contact details in text boxes and turns them into one multi-line address
''' block, exposed through FullAddressDetails. The first button appends each non-empty box on its
''' own line, in a fixed order; the second button clears the block. The separate properties such as
''' FullName and Phone are plain stored values that only outside callers set or read, because the
''' button handlers read the text boxes directly.
''' </summary>
Public Class InvoiceAddressRequest

    Private Sub InvoiceAddressRequest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Focus starts in the name box, the first line of the block.
        txtName.Select()
    End Sub

    Private _nameAddress As String
    Public Property FullName() As String
        Get
            Return _nameAddress
        End Get
        Set(ByVal value As String)
            _nameAddress = value
        End Set
    End Property
    Private _address As String
    Public Property Address() As String
        Get
            Return _address
        End Get
        Set(ByVal value As String)
            _address = value
        End Set
    End Property
    Private _position As String
    Public Property Position() As String
        Get
            Return _position
        End Get
        Set(ByVal value As String)
            _position = value
        End Set
    End Property
    Private _company As String
    Public Property Company() As String
        Get
            Return _company
        End Get
        Set(ByVal value As String)
            _company = value
        End Set
    End Property
    Private _suburbPostcode As String
    Public Property SuburbPostcode() As String
        Get
            Return _suburbPostcode
        End Get
        Set(ByVal value As String)
            _suburbPostcode = value
        End Set
    End Property
    Private _phone As String
    Public Property Phone() As String
        Get
            Return _phone
        End Get
        Set(ByVal value As String)
            _phone = value
        End Set
    End Property
    Private _fax As String
    Public Property Fax() As String
        Get
            Return _fax
        End Get
        Set(ByVal value As String)
            _fax = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as Nothing, and VB's &amp; operator treats Nothing as an empty string, so the first
    ''' append needs no setup.
    ''' </summary>
    Private _fullAddressDetails As String
    Public Property FullAddressDetails() As String
        Get
            Return _fullAddressDetails
        End Get
        Set(ByVal value As String)
            _fullAddressDetails = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the block in the order name, position, insurance company, address, suburb, phone,
    ''' fax, skipping blank boxes. For example, name "A", empty position and phone "123" give "A",
    ''' then "Ph: 123", each ending in vbNewLine. It appends without resetting first, so a second
    ''' click repeats the lines after the existing ones.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        If Not String.IsNullOrEmpty(txtName.Text) Then
            _fullAddressDetails = _fullAddressDetails & txtName.Text & vbNewLine
        End If
        If Not String.IsNullOrEmpty(txtPosition.Text) Then
            _fullAddressDetails = _fullAddressDetails & txtPosition.Text & vbNewLine
        End If
        If Not String.IsNullOrEmpty(txtInsuranceCo.Text) Then
            _fullAddressDetails = _fullAddressDetails & txtInsuranceCo.Text & vbNewLine
        End If
        If Not String.IsNullOrEmpty(txtAddress.Text) Then
            _fullAddressDetails = _fullAddressDetails & txtAddress.Text & vbNewLine
        End If
        If Not String.IsNullOrEmpty(txtSuburb.Text) Then
            _fullAddressDetails = _fullAddressDetails & txtSuburb.Text & vbNewLine
        End If
        If Not String.IsNullOrEmpty(txtPhone.Text) Then
            ' Only phone and fax get a label prefix, so a bare number on its own line is still
            ' identifiable.
            _fullAddressDetails = _fullAddressDetails & "Ph: " & txtPhone.Text & vbNewLine
        End If
        If Not String.IsNullOrEmpty(txtFax.Text) Then
            _fullAddressDetails = _fullAddressDetails & "Fax: " & txtFax.Text & vbNewLine
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        ' Drops all the accumulated text, so the next build starts from the name line again.
        _fullAddressDetails = String.Empty
    End Sub
End Class
