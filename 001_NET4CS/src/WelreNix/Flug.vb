' Entity Framework entity for a flight, derived from EntityObject. Each scalar property keeps its
' value in a private field. Its setter wraps the assignment in ReportPropertyChanging and
' ReportPropertyChanged so an attached ObjectContext can track the original and new values.
' StructuralObject.SetValidValue is called with the nullability that matches the column.
' Passengers are reached through a navigation collection on the association
' FK_FLPS_Flug_Passagier_FL_Flug; Flug_Passagier.Flug is the other end of that same association.
Option Strict Off
Option Explicit On
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace WelreNix

''' <summary>
''' DataContract with IsReference keeps object identity when serialized, so the Flug and
''' Flug_Passagier references that point at each other don't recurse endlessly.
''' </summary>
<
System.Serializable(),
EdmEntityTypeAttribute(NamespaceName:="WelreNix", Name:="Flug"), DataContract([IsReference]:=True)>
Public Class Flug
    Inherits EntityObject
#Region "Factory-Methode"

    '''<summary>
    ''' Erstellen Sie ein neues Flug-Objekt.
    '''</summary>
    '''<param name="flugNr">Anfänglicher Wert von "FlugNr".</param>
    '''<param name="abflugort">Anfänglicher Wert von "Abflugort".</param>
    '''<param name="zielort">Anfänglicher Wert von "Zielort".</param>
    '''<param name="datum">Anfänglicher Wert von "Datum".</param>
    '''<param name="nichtRaucherFlug">Anfänglicher Wert von "NichtRaucherFlug".</param>
    '''<param name="plaetze">Anfänglicher Wert von "Plaetze".</param>
    Public Shared Function CreateFlug(flugNr As Integer, abflugort As String, zielort As String, datum As Date, nichtRaucherFlug As Boolean, plaetze As Short) As Flug
        ' Fills only the non-nullable properties; FreiePlaetze, Pilot_PersonID, Ankunft, Memo and
        ' Test stay Nothing. Passing Nothing for abflugort or zielort throws, because their
        ' setters call SetValidValue with False.
        Return New Flug() With {.FlugNr = flugNr, .Abflugort = abflugort, .Zielort = zielort, .Datum = datum, .NichtRaucherFlug = nichtRaucherFlug, .Plaetze = plaetze}
    End Function

#End Region
#Region "Eigenschaften mit einfachem Wert"

    ''' <summary>
    ''' FlugNr is the entity key and maps to a non-nullable column.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property FlugNr As Integer
        Get
            Return Me._FlugNr
        End Get
        Set(value As Integer)
            ' Only the key setter checks for equality first, so assigning the same number reports
            ' nothing to the change tracker.
            If Not Me._FlugNr = value Then
                Me.ReportPropertyChanging("FlugNr")
                Me._FlugNr = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("FlugNr")
            End If
        End Set
    End Property
    Private _FlugNr As Integer

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property Abflugort As String
        Get
            Return Me._Abflugort
        End Get
        Set(value As String)
            ' Non-key setters report even when the value is unchanged. Changing must come before
            ' the assignment and Changed after it, because the tracker reads the old value in
            ' between.
            Me.ReportPropertyChanging("Abflugort")
            ' False forbids Nothing: assigning Nothing throws instead of storing a null for this
            ' non-nullable column.
            Me._Abflugort = StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("Abflugort")
        End Set
    End Property
    Private _Abflugort As String

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property Zielort As String
        Get
            Return Me._Zielort
        End Get
        Set(value As String)
            Me.ReportPropertyChanging("Zielort")
            Me._Zielort = StructuralObject.SetValidValue(value, False)
            Me.ReportPropertyChanged("Zielort")
        End Set
    End Property
    Private _Zielort As String

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property Datum As Date
        Get
            Return Me._Datum
        End Get
        Set(value As Date)
            Me.ReportPropertyChanging("Datum")
            ' For value types SetValidValue returns the value as given; the call keeps every
            ' setter in the same shape.
            Me._Datum = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("Datum")
        End Set
    End Property
    Private _Datum As Date

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property NichtRaucherFlug As Boolean
        Get
            Return Me._NichtRaucherFlug
        End Get
        Set(value As Boolean)
            Me.ReportPropertyChanging("NichtRaucherFlug")
            Me._NichtRaucherFlug = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("NichtRaucherFlug")
        End Set
    End Property
    Private _NichtRaucherFlug As Boolean

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=False)> _
    <DataMemberAttribute()> _
    Public Property Plaetze As Short
        Get
            Return Me._Plaetze
        End Get
        Set(value As Short)
            Me.ReportPropertyChanging("Plaetze")
            Me._Plaetze = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("Plaetze")
        End Set
    End Property
    Private _Plaetze As Short

    ''' <summary>
    ''' Nullable and mapped with IsNullable True, so Nothing means no value is stored.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property FreiePlaetze As Nullable(Of Short)
        Get
            Return Me._FreiePlaetze
        End Get
        Set(value As Nullable(Of Short))
            Me.ReportPropertyChanging("FreiePlaetze")
            ' A Nothing value passes through unchanged, since the column is nullable.
            Me._FreiePlaetze = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("FreiePlaetze")
        End Set
    End Property
    Private _FreiePlaetze As Nullable(Of Short)

    ''' <summary>
    ''' A plain nullable scalar; this class exposes no navigation property for it.
    ''' </summary>
    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property Pilot_PersonID As Nullable(Of Integer)
        Get
            Return Me._Pilot_PersonID
        End Get
        Set(value As Nullable(Of Integer))
            Me.ReportPropertyChanging("Pilot_PersonID")
            Me._Pilot_PersonID = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("Pilot_PersonID")
        End Set
    End Property
    Private _Pilot_PersonID As Nullable(Of Integer)

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property Ankunft As Nullable(Of Date)
        Get
            Return Me._Ankunft
        End Get
        Set(value As Nullable(Of Date))
            Me.ReportPropertyChanging("Ankunft")
            Me._Ankunft = StructuralObject.SetValidValue(value)
            Me.ReportPropertyChanged("Ankunft")
        End Set
    End Property
    Private _Ankunft As Nullable(Of Date)

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property Memo As String
        Get
            Return Me._Memo
        End Get
        Set(value As String)
            Me.ReportPropertyChanging("Memo")
            ' True permits Nothing, matching IsNullable True on the attribute.
            Me._Memo = StructuralObject.SetValidValue(value, True)
            Me.ReportPropertyChanged("Memo")
        End Set
    End Property
    Private _Memo As String

    <EdmScalarPropertyAttribute(EntityKeyProperty:=False, IsNullable:=True)> _
    <DataMemberAttribute()> _
    Public Property Test As String
        Get
            Return Me._Test
        End Get
        Set(value As String)
            Me.ReportPropertyChanging("Test")
            Me._Test = StructuralObject.SetValidValue(value, True)
            Me.ReportPropertyChanged("Test")
        End Set
    End Property
    Private _Test As String

#End Region
#Region "Navigationseigenschaften"

    ''' <summary>
    ''' Relationship name and role must match the model's association exactly. The getter asks the
    ''' RelationshipManager for the collection and does not cache it in a field.
    ''' </summary>
    <XmlIgnoreAttribute(), SoapIgnoreAttribute(), DataMemberAttribute(), EdmRelationshipNavigationPropertyAttribute("WelreNix", "FK_FLPS_Flug_Passagier_FL_Flug", "Flug_Passagier")> _
    Public Property Flug_Passagier As EntityCollection(Of Flug_Passagier)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of Flug_Passagier)("WelreNix.FK_FLPS_Flug_Passagier_FL_Flug", "Flug_Passagier")
        End Get
        Set(value As EntityCollection(Of Flug_Passagier))
            ' Nothing is ignored, so the existing collection stays. A non-null value is handed to
            ' InitializeRelatedCollection, which lets deserialization attach a collection.
            If value IsNot Nothing Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of Flug_Passagier)("WelreNix.FK_FLPS_Flug_Passagier_FL_Flug", "Flug_Passagier", value)
            End If
        End Set
    End Property

#End Region

End Class

End Namespace
