' Entity linking one flight to one passenger, keyed by the pair Flug_FlugNr and
' Passagier_PersonID. Key setters report only real changes. The Flug property and FlugReference
' both resolve the same EntityReference on association FK_FLPS_Flug_Passagier_FL_Flug, whose other
' end is Flug.Flug_Passagier.
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace WelreNix

<System.Serializable(), DataContract([IsReference]:=True), EdmEntityTypeAttribute(NamespaceName:="WelreNix", Name:="Flug_Passagier")> _
Public Class Flug_Passagier
    Inherits EntityObject
#Region "Factory-Methode"

    '''<summary>
    ''' Erstellen Sie ein neues Flug_Passagier-Objekt.
    '''</summary>
    '''<param name="flug_FlugNr">Anfänglicher Wert von "Flug_FlugNr".</param>
    '''<param name="passagier_PersonID">Anfänglicher Wert von "Passagier_PersonID".</param>
    Public Shared Function CreateFlug_Passagier(flug_FlugNr As Integer, passagier_PersonID As Integer) As Flug_Passagier
        ' Sets both key parts, which together identify a row: for example, the pair (10, 3) and
        ' the pair (10, 4) are two different passengers on flight 10.
        Return New Flug_Passagier() With {.Flug_FlugNr = flug_FlugNr, .Passagier_PersonID = passagier_PersonID}
    End Function

#End Region
#Region "Eigenschaften mit einfachem Wert"

    ''' <summary>
    ''' One of two properties marked EntityKeyProperty True; neither alone is the key.
    ''' </summary>
    <DataMemberAttribute(), EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    Public Property Flug_FlugNr As Integer
        Get
            Return Me._Flug_FlugNr
        End Get
        Set(value As Integer)
            ' Equal values are skipped, so re-assigning a key part does not reach the change
            ' tracker.
            If Not Me._Flug_FlugNr = value Then
                Me.ReportPropertyChanging("Flug_FlugNr")
                Me._Flug_FlugNr = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("Flug_FlugNr")
            End If
        End Set
    End Property
    Private _Flug_FlugNr As Integer

    <DataMemberAttribute(), EdmScalarPropertyAttribute(EntityKeyProperty:=True, IsNullable:=False)> _
    Public Property Passagier_PersonID As Integer
        Get
            Return Me._Passagier_PersonID
        End Get
        Set(value As Integer)
            If Not Me._Passagier_PersonID = value Then
                Me.ReportPropertyChanging("Passagier_PersonID")
                Me._Passagier_PersonID = StructuralObject.SetValidValue(value)
                Me.ReportPropertyChanged("Passagier_PersonID")
            End If
        End Set
    End Property
    Private _Passagier_PersonID As Integer

#End Region
#Region "Navigationseigenschaften"

    <XmlIgnoreAttribute(), DataMemberAttribute(), SoapIgnoreAttribute(), EdmRelationshipNavigationPropertyAttribute("WelreNix", "FK_FLPS_Flug_Passagier_FL_Flug", "Flug")> _
    Public Property Flug As Flug
        Get
            ' Returns Value of the reference, which is Nothing when no Flug is loaded or related.
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Flug)("WelreNix.FK_FLPS_Flug_Passagier_FL_Flug", "Flug").Value
        End Get
        Set(value As Flug)
            ' Assigning changes the relationship itself, so the flight's Flug_Passagier collection
            ' sees the change too.
            CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Flug)("WelreNix.FK_FLPS_Flug_Passagier_FL_Flug", "Flug").Value = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the reference object itself, for loading or reading its EntityKey; Browsable False
    ''' hides it from designers.
    ''' </summary>
    <BrowsableAttribute(False), DataMemberAttribute()> _
    Public Property FlugReference As EntityReference(Of Flug)
        Get
            Return CType(Me, IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of Flug)("WelreNix.FK_FLPS_Flug_Passagier_FL_Flug", "Flug")
        End Get
        Set(value As EntityReference(Of Flug))
            ' Nothing is ignored; a non-null reference is installed through
            ' InitializeRelatedReference.
            If value IsNot Nothing Then
                CType(Me, IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of Flug)("WelreNix.FK_FLPS_Flug_Passagier_FL_Flug", "Flug", value)
            End If
        End Set
    End Property

#End Region

End Class

End Namespace
