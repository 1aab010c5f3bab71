Option Strict Off
Option Explicit On
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization

Namespace WelreNix

''' <summary>
''' A person of the staff, keyed by PersonID, as Flug.Pilot_PersonID and
''' Flug_Passagier.Passagier_PersonID point at persons.
''' </summary>
<System.Serializable(), DataContract([IsReference]:=True), EdmEntityTypeAttribute(NamespaceName:="WelreNix", Name:="Mitarbeiter")> _
Public Class Mitarbeiter
    Inherits EntityObject
#Region "Eigenschaften mit einfachem Wert"

    ''' <summary>
    ''' PersonID is the entity key. It cannot be null, and it is serialized as a data member.
    ''' </summary>
    <DataMemberAttribute(), EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    Public Property PersonID As Integer
        Get
            Return Me._PersonID
        End Get
        Set(value As Integer)
            ' A change is reported only when the value actually differs, so assigning the current
            ' value raises no change events.
            If Not Me._PersonID = value Then
                ' The changing notice comes before the field write and the changed notice after
                ' it. This lets the EntityObject tracking see the old value and then the new one.
                Me.ReportPropertyChanging("PersonID")
                Me._PersonID = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("PersonID")
            End If
        End Set
    End Property
    Private _PersonID As Integer

#End Region

End Class

End Namespace
