' Loads rows of M01.Shielding through FillAll, and each constructor runs InitializeComponent and
' then AddHandlers, so the rule-check and default-value hooks are attached however the instance is
' created.
#Region "Class : Shielding"


#Region " Imports "


Imports MicroFour.StrataFrame.Business

#End Region

Partial Public Class Shielding

#Region " Constructors "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandlers()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New( ByVal Container As System.ComponentModel.IContainer )

        MyBase.New()
        ' Registering with the supplied container lets that container track this instance
        ' alongside its other components.
        Container.Add( Me )
        InitializeComponent()
        AddHandlers()

    End Sub
    
    ''' <exclude />
    Protected Sub New( _
        ByVal info As System.Runtime.Serialization.SerializationInfo, _
        ByVal context As System.Runtime.Serialization.StreamingContext _
    )
        MyBase.New( info, context )
        InitializeComponent()
        ' The serialization path also calls AddHandlers, so a rebuilt instance gets the same
        ' hooks.
        AddHandlers()
    End Sub

    Private Sub AddHandlers()
        AddHandler CheckRulesOnCurrentRow, AddressOf Shielding_CheckRulesOnCurrentRow
		AddHandler SetDefaultValues, AddressOf Shielding_SetDefaultValues
    End Sub

#End Region

#Region " DB Select Methods "

    Public Sub FillAll()
		' Selects every row and column without a filter, ordered by ShdLabel.
		FillDataTable( "SELECT * FROM M01.Shielding ORDER BY ShdLabel" )
    End Sub

	 #End Region

#Region " Validation & Rules "
    Private Sub Shielding_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
		
    End Sub
    
#End Region

#Region " CreateNew & Default Values "

    Private Sub Shielding_SetDefaultValues()

		
    End Sub
	
#End Region

End Class



 #End Region
