Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Data.EntityClient
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Runtime.CompilerServices

<Assembly: EdmSchemaAttribute()> 
<Assembly: EdmRelationshipAttribute("WelreNix", "FK_FLPS_Flug_Passagier_FL_Flug", "Flug", System.Data.Metadata.Edm.RelationshipMultiplicity.One, GetType(WelreNix.Flug), "Flug_Passagier", System.Data.Metadata.Edm.RelationshipMultiplicity.Many, GetType(WelreNix.Flug_Passagier), True)>

Namespace WelreNix
    
    Partial Public Class ZalmeZo6Entities
        Inherits ObjectContext
        
        Public Sub New()
            MyBase.New("name=ZalmeZo6Entities", "ZalmeZo6Entities")
            Me.ContextOptions.LazyLoadingEnabled = true
            OnContextCreated
        End Sub
        
        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString, "ZalmeZo6Entities")
            Me.ContextOptions.LazyLoadingEnabled = true
            OnContextCreated
        End Sub
        
        Public Sub New(ByVal connection As EntityConnection)
            MyBase.New(connection, "ZalmeZo6Entities")
            Me.ContextOptions.LazyLoadingEnabled = true
            OnContextCreated
        End Sub
        
        Partial Private Sub OnContextCreated()
        End Sub
        
        Public ReadOnly Property Flug() As ObjectSet(Of Flug)
            Get
                If (Me._Flug Is Nothing) Then
                    Me._Flug = MyBase.CreateObjectSet(Of Flug)("Flug")
                End If
                Return Me._Flug
            End Get
        End Property
        Private _Flug As ObjectSet(Of Flug)
        
        Public ReadOnly Property Flug_Passagier() As ObjectSet(Of Flug_Passagier)
            Get
                If (Me._Flug_Passagier Is Nothing) Then
                    Me._Flug_Passagier = MyBase.CreateObjectSet(Of Flug_Passagier)("Flug_Passagier")
                End If
                Return Me._Flug_Passagier
            End Get
        End Property
        Private _Flug_Passagier As ObjectSet(Of Flug_Passagier)
        
        Public ReadOnly Property Metadaten() As ObjectSet(Of Metadaten)
            Get
                If (Me._Metadaten Is Nothing) Then
                    Me._Metadaten = MyBase.CreateObjectSet(Of Metadaten)("Metadaten")
                End If
                Return Me._Metadaten
            End Get
        End Property
        Private _Metadaten As ObjectSet(Of Metadaten)
        
        Public ReadOnly Property Mitarbeiter() As ObjectSet(Of Mitarbeiter)
            Get
                If (Me._Mitarbeiter Is Nothing) Then
                    Me._Mitarbeiter = MyBase.CreateObjectSet(Of Mitarbeiter)("Mitarbeiter")
                End If
                Return Me._Mitarbeiter
            End Get
        End Property
        Private _Mitarbeiter As ObjectSet(Of Mitarbeiter)
        
        Public Sub AddToFlug(ByVal flug As Flug)
            MyBase.AddObject("Flug", flug)
        End Sub
        
        Public Sub AddToFlug_Passagier(ByVal flug_Passagier As Flug_Passagier)
            MyBase.AddObject("Flug_Passagier", flug_Passagier)
        End Sub
        
        Public Sub AddToMetadaten(ByVal metadaten As Metadaten)
            MyBase.AddObject("Metadaten", metadaten)
        End Sub
        
        Public Sub AddToMitarbeiter(ByVal mitarbeiter As Mitarbeiter)
            MyBase.AddObject("Mitarbeiter", mitarbeiter)
        End Sub
    End Class
End Namespace
