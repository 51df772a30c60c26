' Defines two data-contract classes, ContactInfo and ConnectionInfo, that DataContractSerializer
' reads and writes in the EntityObjects contract namespace, so their shape must stay in step with
' the service's contract. Each DataMember property is backed by a private field. Each setter
' writes the field and raises PropertyChanged only when the incoming value differs, so listeners
' such as data bindings hear of real changes only. ExtensionData holds any members received that
' the class does not declare, so they are written back out when the same object is serialized
' again.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ZalrevikService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="ContactInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/ZalrevikWcfService.EntityObjects"),  _
     System.SerializableAttribute()>  _
    Public Class ContactInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Skipped by binary serialization under SerializableAttribute; filled only by data
        ''' contract deserialization through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a payload that lacks this field, which
        ''' then stays Nothing instead of failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        ''' <summary>
        ''' A missing Id in a binary payload leaves this at the Integer default of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActivatedField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PasswordField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UserNameField As String
        
        ''' <summary>
        ''' Hidden from property grids. The serializer sets this during deserialization and reads it
        ''' during serialization, which is how unknown members survive a round trip.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                ' ReferenceEquals compares string instances, not text. Setting Email to a
                ' different instance holding the same text still stores it and raises the event.
                ' Setting it to the same instance, or Nothing when it is already Nothing, does
                ' neither.
                If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Id() As Integer
            Get
                Return Me.IdField
            End Get
            Set
                ' Equals on Integer compares values, so setting Id to 5 when it already holds 5
                ' raises no event.
                If (Me.IdField.Equals(value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IsActivated() As Boolean
            Get
                Return Me.IsActivatedField
            End Get
            Set
                ' Value comparison on Boolean, so only a real flip between True and False is
                ' stored and announced.
                If (Me.IsActivatedField.Equals(value) <> true) Then
                    Me.IsActivatedField = value
                    Me.RaisePropertyChanged("IsActivated")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set
                ' Same reference test as Email: equal text in a new string instance still counts
                ' as a change.
                If (Object.ReferenceEquals(Me.NameField, value) <> true) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged("Name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Password() As String
            Get
                Return Me.PasswordField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PasswordField, value) <> true) Then
                    Me.PasswordField = value
                    Me.RaisePropertyChanged("Password")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UserName() As String
            Get
                Return Me.UserNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UserNameField, value) <> true) Then
                    Me.UserNameField = value
                    Me.RaisePropertyChanged("UserName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' If nothing has subscribed, RaiseEvent does nothing, so setters work the same with or
        ''' without listeners.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed here must match the property's name exactly. Renaming a property without
        ''' updating its string leaves bound listeners waiting for a name that never arrives.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<summary>
    '''ConnectionInfo
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="ConnectionInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/ZalrevikWcfService.EntityObjects"),  _
     System.SerializableAttribute()>  _
    Public Class ConnectionInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Same role as in ContactInfo: unknown members from data contract deserialization live
        ''' here, and binary serialization skips it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Each OptionalField stays Nothing when absent from a binary payload.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LoginField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PasswordField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ServerField As String
        
        ''' <summary>
        ''' Set and read only by the data contract serializer to carry unrecognised members through
        ''' a round trip.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Login() As String
            Get
                Return Me.LoginField
            End Get
            Set
                ' Reference comparison: a new string instance with the same text still counts as a
                ' change and raises Login.
                If (Object.ReferenceEquals(Me.LoginField, value) <> true) Then
                    Me.LoginField = value
                    Me.RaisePropertyChanged("Login")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Password() As String
            Get
                Return Me.PasswordField
            End Get
            Set
                ' Same reference test as Login, so only a different string instance triggers
                ' storage and notification.
                If (Object.ReferenceEquals(Me.PasswordField, value) <> true) Then
                    Me.PasswordField = value
                    Me.RaisePropertyChanged("Password")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Server() As String
            Get
                Return Me.ServerField
            End Get
            Set
                ' Same reference test; assigning Nothing to an unset Server changes nothing and
                ' raises no event.
                If (Object.ReferenceEquals(Me.ServerField, value) <> true) Then
                    Me.ServerField = value
                    Me.RaisePropertyChanged("Server")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Passes the property name unchanged to listeners, so each setter's literal must match its
        ''' property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
