' Provides a non-persistent XPO base class that records which members have changed. Each
' PropertyChanged notification is resolved to its member metadata and appended to
' ChangedProperties, which is created on first use.
Imports DevExpress.Xpo
Imports System.ComponentModel
Imports DevExpress.Xpo.Metadata

Namespace Data

    ''' <summary>
    ''' NonPersistent keeps XPO from mapping this base class to its own table.
    ''' </summary>
    <DevExpress.Xpo.NonPersistent> _
    Public Class DataObjectBase
        Inherits DevExpress.Xpo.XPLiteObject

        Private Sub DataObjectBase_Changed(ByVal sender As Object, ByVal e As DevExpress.Xpo.ObjectChangeEventArgs) Handles MyBase.Changed
            ' Other change reasons are ignored, so only property changes are recorded.
            If e.Reason = ObjectChangeReason.PropertyChanged Then
                Dim changed As XPMemberInfo = ClassInfo.GetMember(e.PropertyName)
                ChangedProperties.Add(changed)
            End If
        End Sub

        Private _ChangedMembers As Metadata.Helpers.MemberInfoCollection
        Public ReadOnly Property ChangedProperties As Metadata.Helpers.MemberInfoCollection
            Get
                ' The collection is bound to this object's ClassInfo when it is first needed.
                If _ChangedMembers Is Nothing Then
                    _ChangedMembers = New Metadata.Helpers.MemberInfoCollection(ClassInfo)
                End If
                Return _ChangedMembers
            End Get
        End Property
    End Class
End Namespace
