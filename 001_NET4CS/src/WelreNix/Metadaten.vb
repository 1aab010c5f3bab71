' Entity holding a named entry, with Name as key, an optional Value string and a required
' Timestamp byte array. Setters follow the same Changing, assign, Changed sequence as the other
' entities. Only Name checks for equality before reporting.
Option Strict Off
Option Explicit On
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization

Namespace WelreNix

<
System.Serializable(),
EdmEntityTypeAttribute(NamespaceName:="WelreNix", Name:="Metadaten"), DataContract([IsReference]:=True)>
Public Class Metadaten
    Inherits EntityObject
#Region "Factory-Methode"

    '''<summary>
    ''' Erstellen Sie ein neues Metadaten-Objekt.
    '''</summary>
    '''<param name="name">Anfänglicher Wert von "Name".</param>
    '''<param name="timestamp">Anfänglicher Wert von "Timestamp".</param>
    Public Shared Function CreateMetadaten(name As String, timestamp() As Byte) As Metadaten
        ' Sets the two non-nullable properties; Value stays Nothing. A Nothing timestamp or name
        ' throws in SetValidValue.
        Return New Metadaten() With {.Name = name, .Timestamp = timestamp}
    End Function

#End Region
#Region "Eigenschaften mit einfachem Wert"

    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property Name As String
        Get
            Return Me._Name
        End Get
        Set(value As String)
            ' With VB string equality, Nothing equals "": on a new instance, assigning "" is
            ' skipped and _Name stays Nothing.
            If Not Me._Name = value Then
                Me.ReportPropertyChanging("Name")
                Me._Name = StructuralObject.SetValidValue(value, False)
                Me.ReportPropertyChanged("Name")
            End If
        End Set
    End Property
    Private _Name As String

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property Value As String
        Get
            Return Me._Value
        End Get
        Set(value As String)
            Me.ReportPropertyChanging("Value")
            ' True allows Nothing, matching the nullable column.
            Me._Value = StructuralObject.SetValidValue(value, True)
            Me.ReportPropertyChanged("Value")
        End Set
    End Property
    Private _Value As String

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property Timestamp As Byte()
        Get
            ' Read through GetValidValue instead of returning the field directly.
            Return StructuralObject.GetValidValue(Me._Timestamp)
        End Get
        Set(value As Byte())
            Me.ReportPropertyChanging("Timestamp")
            ' False makes a Nothing array throw, since the column is not nullable.
            Me._Timestamp = StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("Timestamp")
        End Set
    End Property
    Private _Timestamp As Byte()

#End Region

End Class

End Namespace
