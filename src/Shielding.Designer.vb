Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI.Windows.Forms

<Serializable()> _
Partial Public Class Shielding
Inherits BusinessLayer

#Region " Component Designer generated code "

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose( ByVal disposing As Boolean )
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose( disposing )
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponent()
        'NOTE: The following procedure is required by the Component Designer
        'It can be modified using the Component Designer.  Do not modify it using the code editor.
    End Sub

#End Region

#Region " Hiding Inherited Properties "

    ''' <exclude/>
    ''' <summary>
    ''' This is excluded from being serialized because it outputs too much information into Windows Forms designer files (.Designer.vb)
    ''' </summary>
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
    System.ComponentModel.Browsable( False )> _
    Public Overrides Property RequiredFields() As RequiredFieldsCollection
        Get
            Return MyBase.RequiredFields
        End Get
        Set( ByVal Value As RequiredFieldsCollection )
            MyBase.RequiredFields = Value
        End Set
    End Property

    ''' <exclude/>
    ''' <summary>
    ''' This is excluded from being serialized because it outputs too much information into Windows Forms designer files (.Designer.vb)
    ''' </summary>
   	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
    System.ComponentModel.Browsable( False )> _
    Public Overrides Property ParentRelationship() As IBusinessParentRelationship
        Get
            Return MyBase.ParentRelationship
        End Get
        Set( ByVal Value As IBusinessParentRelationship )
            MyBase.ParentRelationship = Value
        End Set
    End Property

#End Region

#Region " Class Properties "

    ''' <exclude/>
    Protected Overrides ReadOnly Property AllFieldNames() As String
        Get
            Return "[" & ShieldingFieldNames.ShdID.ToString( ) & "],[" & ShieldingFieldNames.ShdLabel.ToString( ) & "],[" & ShieldingFieldNames.ShdDescription.ToString( ) & "]"
        End Get
    End Property

    ''' <exclude/>
    Public Overrides ReadOnly Property Database() As String
        Get
            Return "PELTALIN_Protocols"
        End Get
    End Property


	''' <exclude/>
    Private Shared _PrimaryKeyFields() As String = { ShieldingFieldNames.ShdID.ToString() }
	
    ''' <exclude/>
    Public Overrides ReadOnly Property PrimaryKeyFields() As String()
        Get
            Return _PrimaryKeyFields
        End Get
    End Property

    ''' <exclude/>
    Public Overrides ReadOnly Property TableName() As String
        Get
            Return "Shielding"
        End Get
    End Property

    ''' <exclude/>
    Public Overrides ReadOnly Property TableSchema() As String
        Get
            Return "M01"
        End Get
    End Property

	#Region " T-SQL Table Creation "  
	''' <exclude/> 
	''' <summary>
    ''' Creates the table schema.
    ''' </summary>
    ''' <remarks>The table schema is used to create programmatically in-memory DataTables.  This is necessary since the code generator does not have direct access to the TSQL tables to dynamically
    ''' retrieve the schema.</remarks>
    ''' <returns>A DataColumnCollection of the fields for this BusinessLayer class.</returns>
    Protected Overrides Function CreateTableSchema() As System.Data.DataColumn()

		Dim Values( 2 ) As System.Data.DataColumn
		Values(0) = New System.Data.DataColumn(ShieldingFieldNames.ShdID.ToString(), GetType(Integer))
		Values(1) = New System.Data.DataColumn(ShieldingFieldNames.ShdLabel.ToString(), GetType(String))
		Values(2) = New System.Data.DataColumn(ShieldingFieldNames.ShdDescription.ToString(), GetType(String))
		Return Values

    End Function
	
    #End Region
	
#End Region

#Region " Validation "
	''' <exclude/>
    Protected Sub AddBrokenRule( ByVal Field as ShieldingFieldNames, ByVal ErrorMessage as String )
        MyBase.AddBrokenRule( Field, ErrorMessage )
    End Sub
    
    	
    ''' <exclude/>
    Protected Sub AddBrokenRule( ByVal FieldName As String, ByVal ErrorMessage as String )
        MyBase.AddBrokenRule( FieldName, ErrorMessage )
    End Sub

    ''' <exclude/>
    Protected Sub AddBrokenRuleByKey( ByVal Field As ShieldingFieldNames, ByVal ErrorMessageKey As String )
        MyBase.AddBrokenRuleByKey( Field, ErrorMessageKey )
    End Sub

    ''' <exclude/>
    Protected Sub AddBrokenRuleByKey( ByVal FieldName As String, ByVal ErrorMessageKey As String )
        MyBase.AddBrokenRuleByKey( FieldName, ErrorMessageKey )
    End Sub
	
#End Region

#Region " Static (Shared) Fields "

    ''' <exclude/>
    Private Shared _AllFieldsList As System.Collections.Generic.List(Of String)
    ''' <exclude/>
    Private Shared _FieldDbTypes As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
    ''' <exclude/>
    Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary
    ''' <exclude/>
    Private Shared _FieldLengths As System.Collections.Generic.Dictionary(Of String, Integer)
    ''' <exclude/>
	Private Shared _FieldNativeDbTypes As System.Collections.Generic.Dictionary(Of String, Integer)
    ''' <exclude/>
    Private Shared _FieldPermissionKeys As System.Collections.Generic.Dictionary(Of String, String)

    ''' <exclude/>
    Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
        Get
            Return _AllFieldsList
        End Get
    End Property

    ''' <exclude/>
    Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
        Get
            Return _FieldDbTypes
        End Get
    End Property

    ''' <exclude/>
    Public Overrides ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
        Get
            Return _FieldEnums
        End Get
    End Property

    ''' <exclude/>
    Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldLengths
        End Get
    End Property

    ''' <exclude/>
    Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
        Get
            Return _FieldNativeDbTypes
        End Get
    End Property

    ''' <exclude/>
    Public Overrides ReadOnly Property FieldPermissionKeys() As System.Collections.Generic.Dictionary(Of String, String)
        Get
            Return _FieldPermissionKeys
        End Get
    End Property

#End Region

#Region " Field Properties "

    ''' <exclude/>
	''' <summary>
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>The current value of the ShdID field</returns>
	
	<BusinessFieldDisplayInEditor(), _
	System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
    System.ComponentModel.Description( "ID záznamu" ), _
    System.ComponentModel.Browsable( False )> _
    Public Property ShdID() As Integer
        Get
            Dim FieldValue As Integer = CType(CurrentRow( ShieldingFieldNames.ShdID.ToString() ), Integer)
            Dim e As New ShieldingFieldAccessingEventArgs( ShieldingFieldNames.ShdID, FieldValue )
            OnShdIDAccessing( Me, e )
            Return CType( e.ValueToReturn, Integer )
        End Get
        Set( ByVal Value As Integer )
            Dim e As New ShieldingFieldChangingEventArgs( ShieldingFieldNames.ShdID, Value )
            Dim ValueChanged As Boolean = False
            Dim row As DataRow = CurrentRow
            OnShdIDChanging( Me, e )
            Value = CType( e.FieldValue, Integer )
        	If Not row( ShieldingFieldNames.ShdID.ToString() ).Equals( Value ) Then ValueChanged = True
            row( ShieldingFieldNames.ShdID.ToString() ) = Value
            If ( ValueChanged ) Then OnShdIDChanged( Me, New EventArgs() )
        End Set
    End Property

	''' <exclude/>
	''' <summary>
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>The current value of the ShdLabel field</returns>
	<BusinessFieldDisplayInEditor(), _
    System.ComponentModel.Browsable( False ), _
    System.ComponentModel.DesignerSerializationVisibility( System.ComponentModel.DesignerSerializationVisibility.Hidden ), _
    System.ComponentModel.Description( "Označení" )> _
    Public Property ShdLabel() As String
        Get
            Dim FieldValue As String = CType(CurrentRow( ShieldingFieldNames.ShdLabel.ToString() ), String)
            Dim e As New ShieldingFieldAccessingEventArgs( ShieldingFieldNames.ShdLabel, FieldValue )
            OnShdLabelAccessing( Me, e )
            Return CType( e.ValueToReturn, String )
        End Get
        Set( ByVal Value As String )
            Dim e As New ShieldingFieldChangingEventArgs( ShieldingFieldNames.ShdLabel, Value )
            Dim ValueChanged As Boolean = False
            Dim row As DataRow = CurrentRow
            OnShdLabelChanging( Me, e )
            Value = CType( e.FieldValue, String )
        	If Not row( ShieldingFieldNames.ShdLabel.ToString() ).Equals( Value ) Then ValueChanged = True
            row( ShieldingFieldNames.ShdLabel.ToString() ) = Value
            If ( ValueChanged ) Then OnShdLabelChanged( Me, New EventArgs() )
        End Set
    End Property

	''' <exclude/>
	''' <summary>
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>The current value of the ShdDescription field</returns>
	
	<BusinessFieldDisplayInEditor(), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), _
    System.ComponentModel.Description( "Popis" ), _
    System.ComponentModel.Browsable( False )> _
    Public Property ShdDescription() As String
        Get
            Dim FieldValue As String = CType(CurrentRow( ShieldingFieldNames.ShdDescription.ToString() ), String)
            Dim e As New ShieldingFieldAccessingEventArgs( ShieldingFieldNames.ShdDescription, FieldValue )
            OnShdDescriptionAccessing( Me, e )
            Return CType( e.ValueToReturn, String )
        End Get
        Set( ByVal Value As String )
            Dim e As New ShieldingFieldChangingEventArgs( ShieldingFieldNames.ShdDescription, Value )
            Dim ValueChanged As Boolean = False
            Dim row As DataRow = CurrentRow
            OnShdDescriptionChanging( Me, e )
            Value = CType( e.FieldValue, String )
        	If Not row( ShieldingFieldNames.ShdDescription.ToString() ).Equals( Value ) Then ValueChanged = True
            row( ShieldingFieldNames.ShdDescription.ToString() ) = Value
            If ( ValueChanged ) Then OnShdDescriptionChanged( Me, New EventArgs() )
        End Set
    End Property
    
	''' <exclude/>
    Public Custom Event ShdIDChanged As EventHandler
        AddHandler( ByVal value As EventHandler )
            Me.AddEventHandler( "ShdIDChanged", value )
        End AddHandler
        RemoveHandler( ByVal value As EventHandler )
            Me.RemoveEventHandler( "ShdIDChanged", value )
        End RemoveHandler
        RaiseEvent( ByVal sender As Object, ByVal e As EventArgs )
            Dim Handler As EventHandler = CType( Me.GetEventHandler( "ShdIDChanged" ), EventHandler )
            If Handler IsNot Nothing Then Handler.Invoke( sender, e )
        End RaiseEvent
    End Event

    Private Sub OnShdIDChanged( ByVal sender As Object, ByVal e As EventArgs )
        RaiseEvent ShdIDChanged( sender, e )
    End Sub
	
    ''' <exclude/>
    Public Custom Event ShdLabelChanged As EventHandler
        AddHandler( ByVal value As EventHandler )
            Me.AddEventHandler( "ShdLabelChanged", value )
        End AddHandler
        RemoveHandler( ByVal value As EventHandler )
            Me.RemoveEventHandler( "ShdLabelChanged", value )
        End RemoveHandler
        RaiseEvent( ByVal sender As Object, ByVal e As EventArgs )
            Dim Handler As EventHandler = CType( Me.GetEventHandler( "ShdLabelChanged" ), EventHandler )
            If Handler IsNot Nothing Then Handler.Invoke( sender, e )
        End RaiseEvent
    End Event

    Private Sub OnShdLabelChanged( ByVal sender As Object, ByVal e As EventArgs )
        RaiseEvent ShdLabelChanged( sender, e )
    End Sub
	
    ''' <exclude/>
    Public Custom Event ShdDescriptionChanged As EventHandler
        AddHandler( ByVal value As EventHandler )
            Me.AddEventHandler( "ShdDescriptionChanged", value )
        End AddHandler
        RemoveHandler( ByVal value As EventHandler )
            Me.RemoveEventHandler( "ShdDescriptionChanged", value )
        End RemoveHandler
        RaiseEvent( ByVal sender As Object, ByVal e As EventArgs )
            Dim Handler As EventHandler = CType( Me.GetEventHandler( "ShdDescriptionChanged" ), EventHandler )
            If Handler IsNot Nothing Then Handler.Invoke( sender, e )
        End RaiseEvent
    End Event

    Private Sub OnShdDescriptionChanged( ByVal sender As Object, ByVal e As EventArgs )
        RaiseEvent ShdDescriptionChanged( sender, e )
    End Sub
	

    Public Custom Event ShdIDChanging As ShieldingFieldPropertyChangingEventHandler
        AddHandler( ByVal value As ShieldingFieldPropertyChangingEventHandler )
            Me.AddEventHandler( "ShdIDChanging", value )
        End AddHandler
        RemoveHandler( ByVal value As ShieldingFieldPropertyChangingEventHandler )
            Me.RemoveEventHandler( "ShdIDChanging", value )
        End RemoveHandler
        RaiseEvent( ByVal sender As Object, ByVal e As ShieldingFieldChangingEventArgs )
            Dim Handler As ShieldingFieldPropertyChangingEventHandler = CType( Me.GetEventHandler( "ShdIDChanging" ), ShieldingFieldPropertyChangingEventHandler )
            If Handler IsNot Nothing Then Handler.Invoke( sender, e )
        End RaiseEvent
    End Event

    Private Sub OnShdIDChanging( ByVal sender As Object, ByVal e As ShieldingFieldChangingEventArgs )
        RaiseEvent ShdIDChanging( sender, e )
    End Sub
	
    Public Custom Event ShdLabelChanging As ShieldingFieldPropertyChangingEventHandler
        AddHandler( ByVal value As ShieldingFieldPropertyChangingEventHandler )
            Me.AddEventHandler( "ShdLabelChanging", value )
        End AddHandler
        RemoveHandler( ByVal value As ShieldingFieldPropertyChangingEventHandler )
            Me.RemoveEventHandler( "ShdLabelChanging", value )
        End RemoveHandler
        RaiseEvent( ByVal sender As Object, ByVal e As ShieldingFieldChangingEventArgs )
            Dim Handler As ShieldingFieldPropertyChangingEventHandler = CType( Me.GetEventHandler( "ShdLabelChanging" ), ShieldingFieldPropertyChangingEventHandler )
            If Handler IsNot Nothing Then Handler.Invoke( sender, e )
        End RaiseEvent
    End Event

    Private Sub OnShdLabelChanging( ByVal sender As Object, ByVal e As ShieldingFieldChangingEventArgs )
        RaiseEvent ShdLabelChanging( sender, e )
    End Sub
	
    Public Custom Event ShdDescriptionChanging As ShieldingFieldPropertyChangingEventHandler
        AddHandler( ByVal value As ShieldingFieldPropertyChangingEventHandler )
            Me.AddEventHandler( "ShdDescriptionChanging", value )
        End AddHandler
        RemoveHandler( ByVal value As ShieldingFieldPropertyChangingEventHandler )
            Me.RemoveEventHandler( "ShdDescriptionChanging", value )
        End RemoveHandler
        RaiseEvent( ByVal sender As Object, ByVal e As ShieldingFieldChangingEventArgs )
            Dim Handler As ShieldingFieldPropertyChangingEventHandler = CType( Me.GetEventHandler( "ShdDescriptionChanging" ), ShieldingFieldPropertyChangingEventHandler )
            If Handler IsNot Nothing Then Handler.Invoke( sender, e )
        End RaiseEvent
    End Event

    Private Sub OnShdDescriptionChanging( ByVal sender As Object, ByVal e As ShieldingFieldChangingEventArgs )
        RaiseEvent ShdDescriptionChanging( sender, e )
    End Sub
	

    Public Custom Event ShdIDAccessing As ShieldingFieldPropertyAccessingEventHandler
        AddHandler( ByVal value As ShieldingFieldPropertyAccessingEventHandler )
            Me.AddEventHandler( "ShdIDAccessing", value )
        End AddHandler
        RemoveHandler( ByVal value As ShieldingFieldPropertyAccessingEventHandler )
            Me.RemoveEventHandler( "ShdIDAccessing", value )
        End RemoveHandler
        RaiseEvent( ByVal sender As Object, ByVal e As ShieldingFieldAccessingEventArgs )
            Dim Handler As ShieldingFieldPropertyAccessingEventHandler = CType( Me.GetEventHandler( "ShdIDAccessing" ), ShieldingFieldPropertyAccessingEventHandler )
            If Handler IsNot Nothing Then Handler.Invoke( sender, e )
        End RaiseEvent
    End Event

    Private Sub OnShdIDAccessing( ByVal sender As Object, ByVal e As ShieldingFieldAccessingEventArgs )
        RaiseEvent ShdIDAccessing( sender, e )
    End Sub
	
    Public Custom Event ShdLabelAccessing As ShieldingFieldPropertyAccessingEventHandler
        AddHandler( ByVal value As ShieldingFieldPropertyAccessingEventHandler )
            Me.AddEventHandler( "ShdLabelAccessing", value )
        End AddHandler
        RemoveHandler( ByVal value As ShieldingFieldPropertyAccessingEventHandler )
            Me.RemoveEventHandler( "ShdLabelAccessing", value )
        End RemoveHandler
        RaiseEvent( ByVal sender As Object, ByVal e As ShieldingFieldAccessingEventArgs )
            Dim Handler As ShieldingFieldPropertyAccessingEventHandler = CType( Me.GetEventHandler( "ShdLabelAccessing" ), ShieldingFieldPropertyAccessingEventHandler )
            If Handler IsNot Nothing Then Handler.Invoke( sender, e )
        End RaiseEvent
    End Event

    Private Sub OnShdLabelAccessing( ByVal sender As Object, ByVal e As ShieldingFieldAccessingEventArgs )
        RaiseEvent ShdLabelAccessing( sender, e )
    End Sub
	
    Public Custom Event ShdDescriptionAccessing As ShieldingFieldPropertyAccessingEventHandler
        AddHandler( ByVal value As ShieldingFieldPropertyAccessingEventHandler )
            Me.AddEventHandler( "ShdDescriptionAccessing", value )
        End AddHandler
        RemoveHandler( ByVal value As ShieldingFieldPropertyAccessingEventHandler )
            Me.RemoveEventHandler( "ShdDescriptionAccessing", value )
        End RemoveHandler
        RaiseEvent( ByVal sender As Object, ByVal e As ShieldingFieldAccessingEventArgs )
            Dim Handler As ShieldingFieldPropertyAccessingEventHandler = CType( Me.GetEventHandler( "ShdDescriptionAccessing" ), ShieldingFieldPropertyAccessingEventHandler )
            If Handler IsNot Nothing Then Handler.Invoke( sender, e )
        End RaiseEvent
    End Event

    Private Sub OnShdDescriptionAccessing( ByVal sender As Object, ByVal e As ShieldingFieldAccessingEventArgs )
        RaiseEvent ShdDescriptionAccessing( sender, e )
    End Sub
	
#End Region

#Region " Enums "

    ''' <exclude/>
    Public Overrides Function GetFieldEnumType() As System.Type
        Return GetType( ShieldingFieldNames )
    End Function

    ''' <summary>
    ''' Enums for this BusinessLayer fields
    ''' </summary>
    ''' <remarks>This Enum lists all the fields for this BusinessLayer.</remarks>
    
	Public Enum ShieldingFieldNames As Integer
		''' <summary>
		''' </summary>
		''' <remarks>Integer</remarks>
		ShdID = 0 
			
		''' <summary>
		''' </summary>
		''' <remarks>String</remarks>
		ShdLabel = 1 
			
		''' <summary>
		''' </summary>
		''' <remarks>String</remarks>
		ShdDescription = 2 
			
		''' <exclude/>
		CUSTOM_FIELD = 3
    End Enum
	
#End Region

#Region " FieldChangingEventArgs Definitions "

    Public Delegate Sub ShieldingFieldPropertyAccessingEventHandler( ByVal sender As Object, ByVal e As ShieldingFieldAccessingEventArgs )

    Public Delegate Sub ShieldingFieldPropertyChangingEventHandler( ByVal sender As Object, ByVal e As ShieldingFieldChangingEventArgs )

    Public Class ShieldingFieldChangingEventArgs
    Inherits MicroFour.StrataFrame.Business.FieldPropertyChangingEventArgs

        Public Sub New( ByVal FieldProperty As ShieldingFieldNames, ByVal Value As Object )
            MyBase.New( FieldProperty, Value )
        End Sub

        Public Shadows ReadOnly Property FieldChanging() As ShieldingFieldNames
            Get
                Return CType( MyBase.Field, ShieldingFieldNames )
            End Get
        End Property

    End Class

    Public Class ShieldingFieldAccessingEventArgs
    Inherits MicroFour.StrataFrame.Business.FieldPropertyAccessingEventArgs

        
        Public Sub New( ByVal FieldProperty As ShieldingFieldNames, ByVal Value As Object )
            MyBase.New( FieldProperty, Value )
        End Sub

        Public Shadows ReadOnly Property FieldAccessing() As ShieldingFieldNames
            Get
                Return CType( MyBase.Field, ShieldingFieldNames )
            End Get
        End Property

    End Class

#End Region

#Region " CheckFieldSecurity Event "

    Public Delegate Sub CheckFieldSecurityEventHandler(sender as Object, e as CheckFieldSecurityEventArgs(Of ShieldingFieldNames))

#Region " CheckFieldSecurityEventArgs procedures "
	
    ''' <exclude/>
    Protected Overrides Function CreateNewFieldSecurityEventArgs( ByVal Field As System.Enum, ByVal CustomField As String, _
        ByVal PermissionKey as string, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo _
        ) As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgsBase

        Return New CheckFieldSecurityEventArgs( Of ShieldingFieldNames )( Field, CustomField, PermissionKey, Perm )

    End Function
	
    Public Shadows Event CheckFieldSecurity As CheckFieldSecurityEventHandler

    ''' <exclude/>
    Protected Overrides Sub OnCheckFieldSecurity( e As CheckFieldSecurityEventArgsBase  )

        RaiseEvent CheckFieldSecurity( Me, CType( e, CheckFieldSecurityEventArgs( Of ShieldingFieldNames ) ) )

    End Sub
#End Region

#End Region

#Region " Property Descriptors "

    Private Class Field_ShdID_Descriptor
        Inherits FieldPropertyDescriptor
        
        Private _PropertyType As System.Type = GetType( Integer )
        
        Public Sub New()
            MyBase.New( "ShdID" )
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType( component, Shielding ).ShdID
        End Function
        
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType( component, Shielding ).ShdID = CType( Value, Integer )
        End Sub
        
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    
    End Class
	
    Private Class Field_ShdLabel_Descriptor
        Inherits FieldPropertyDescriptor
        
        Private _PropertyType As System.Type = GetType( String )
        
        Public Sub New()
            MyBase.New( "ShdLabel" )
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType( component, Shielding ).ShdLabel
        End Function
        
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType( component, Shielding ).ShdLabel = CType( Value, String )
        End Sub
        
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    
    End Class
	
    Private Class Field_ShdDescription_Descriptor
        Inherits FieldPropertyDescriptor
        
        Private _PropertyType As System.Type = GetType( String )
        
        Public Sub New()
            MyBase.New( "ShdDescription" )
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return CType( component, Shielding ).ShdDescription
        End Function
        
        Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            CType( component, Shielding ).ShdDescription = CType( Value, String )
        End Sub
        
        Public Overrides ReadOnly Property PropertyType() As System.Type
            Get
                Return _PropertyType
            End Get
        End Property
        
        Public Overrides ReadOnly Property ComponentType() As System.Type
            Get
                Return _ComponentType
            End Get
        End Property
    
    End Class


#Region "Property Descriptors"

    ''' <exclude/>
    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False

    ''' <exclude/>
    Private Shared _ComponentType As Type = GetType( Shielding )

    ''' <exclude/>
    Private Shared _PropertyDescriptors As New PropertyDescriptorDictionary( 8 )

    ''' <exclude/>
    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated As Boolean
        Get
            Dim Flag As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return Flag
        End Get
    End Property

    ''' <exclude/>
    Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
        Get
            Return _PropertyDescriptors
        End Get
    End Property

    Shared Sub New()
		
        _PropertyDescriptors.Add( "ShdID", New Field_ShdID_Descriptor() )
        _PropertyDescriptors.Add( "ShdLabel", New Field_ShdLabel_Descriptor() )
        _PropertyDescriptors.Add( "ShdDescription", New Field_ShdDescription_Descriptor() )
        _AllFieldsList = New System.Collections.Generic.List(Of String)( 3 )
		_AllFieldsList.Add( "ShdID" )
		_AllFieldsList.Add( "ShdLabel" )
		_AllFieldsList.Add( "ShdDescription" )
        _FieldDbTypes = New System.Collections.Generic.Dictionary( Of String, System.Data.DbType )( 3 )
		_FieldDbTypes.Add( "ShdID", System.Data.DbType.Int32 )
		_FieldDbTypes.Add( "ShdLabel", System.Data.DbType.String )
		_FieldDbTypes.Add( "ShdDescription", System.Data.DbType.String )
        _FieldEnums = New BusinessLayerFieldEnumDictionary(4)
		_FieldEnums.Add( "ShdID", ShieldingFieldNames.ShdID )
		_FieldEnums.Add( "ShdLabel", ShieldingFieldNames.ShdLabel )
		_FieldEnums.Add( "ShdDescription", ShieldingFieldNames.ShdDescription )
		_FieldEnums.Add( "CUSTOM_FIELD", ShieldingFieldNames.CUSTOM_FIELD )
		_FieldLengths = New System.Collections.Generic.Dictionary(Of String, Integer)(3)
		_FieldLengths.Add( "ShdID", 4 )
		_FieldLengths.Add( "ShdLabel", 50 )
		_FieldLengths.Add( "ShdDescription", 500 )
		_FieldNativeDbTypes = New System.Collections.Generic.Dictionary(Of String, Integer)(3)
		_FieldNativeDbTypes.Add( "ShdID", System.Data.SqlDbType.Int )
		_FieldNativeDbTypes.Add( "ShdLabel", System.Data.SqlDbType.NVarChar )
		_FieldNativeDbTypes.Add( "ShdDescription", System.Data.SqlDbType.NVarChar )
		_FieldPermissionKeys = New System.Collections.Generic.Dictionary(Of String, String)(3)
    End Sub


#End Region

#End Region

End Class
