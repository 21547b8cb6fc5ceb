Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


Friend Class DynamicsDataContext
	Inherits System.Data.Linq.DataContext
	
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource()
	
	Public Sub New()
		MyBase.New(My.MySettings.Default.TWOConnectionString, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Friend ReadOnly Property SY01500s() As System.Data.Linq.Table(Of SY01500)
		Get
			Return Me.GetTable(Of SY01500)
		End Get
	End Property
	
	Friend ReadOnly Property SY03500s() As System.Data.Linq.Table(Of SY03500)
		Get
			Return Me.GetTable(Of SY03500)
		End Get
	End Property
	
	Friend ReadOnly Property MC40200s() As System.Data.Linq.Table(Of MC40200)
		Get
			Return Me.GetTable(Of MC40200)
		End Get
	End Property
End Class
