' Typed row for the zMenuTabConfig table, read and written through the column objects of its
' owning clsDtzMenuTabConfig, with null checks and null setters for MenuConfigID and MenuName.
Imports Microsoft.VisualBasic
Imports System

Partial Class clsDBzMenuTabConfig
	Inherits Object

	''' <summary>
	''' Represents strongly named DataRow class.
	''' </summary>
	Partial Friend Class clsDrzMenuTabConfig
		Inherits System.Data.DataRow

		Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
			MyBase.New(rb)
			' Caches the owning table so each accessor can reach its column objects; the table
			' creates these rows through NewRowFromBuilder.
			Me.m_dtzMenuTabConfig = CType(Me.Table, clsDtzMenuTabConfig)
		End Sub

		Public Property MenuID() As System.Guid
			Get
				Dim value As Object = Me(Me.m_dtzMenuTabConfig.MenuIDColumn)
				' A null MenuID reads as Nothing, which for a Guid is Guid.Empty, not an error.
				If value Is Nothing OrElse System.Convert.IsDBNull(value) Then
					Return Nothing
				Else
					Return CType(value, System.Guid)
				End If
			End Get
			Set(ByVal value As System.Guid)
				Me(Me.m_dtzMenuTabConfig.MenuIDColumn) = value
			End Set
		End Property

		Public Property MenuConfigID() As Integer
			Get
				Try
					' DBNull cannot cast to Integer, so the InvalidCastException is turned into a
					' StrongTypingException; call IsMenuConfigIDNull first.
					Return CType(Me(Me.m_dtzMenuTabConfig.MenuConfigIDColumn), Integer)
				Catch e As InvalidCastException
					Throw New System.Data.StrongTypingException("The value for column 'MenuConfigID' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set(ByVal value As Integer)
				Me(Me.m_dtzMenuTabConfig.MenuConfigIDColumn) = value
			End Set
		End Property

		Public Function IsMenuConfigIDNull() As Boolean
			Return Me.IsNull(Me.m_dtzMenuTabConfig.MenuConfigIDColumn)
		End Function

		Public Sub SetMenuConfigIDNull()
			Me(Me.m_dtzMenuTabConfig.MenuConfigIDColumn) = System.Convert.DBNull
		End Sub

		Public Property MenuName() As String
			Get
				Try
					' Same rule as MenuConfigID: a DBNull name throws StrongTypingException, so
					' check IsMenuNameNull first.
					Return CType(Me(Me.m_dtzMenuTabConfig.MenuNameColumn), String)
				Catch e As InvalidCastException
					Throw New System.Data.StrongTypingException("The value for column 'MenuName' in table 'dtDataTable' is DBNull.", e)
				End Try
			End Get
			Set(ByVal value As String)
				Me(Me.m_dtzMenuTabConfig.MenuNameColumn) = value
			End Set
		End Property

		Public Function IsMenuNameNull() As Boolean
			Return Me.IsNull(Me.m_dtzMenuTabConfig.MenuNameColumn)
		End Function

		Public Sub SetMenuNameNull()
			Me(Me.m_dtzMenuTabConfig.MenuNameColumn) = System.Convert.DBNull
		End Sub

	End Class

End Class
