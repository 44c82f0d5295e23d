Partial Class clsDBmWelderName
#Region " ************************************* Typed Table ****************************************** "

	' **********************************************************************************************
	'                             GENERATED CODE: DO NOT MODIFY
	' **********************************************************************************************
	'
	'   Proxy for the Table "mWelderName".
	'
	'	  Typed table for holding records from the database table.
	'
	' **********************************************************************************************

    ' **********************************************************************************************
    '   clsDtmWelderName
    '
    '   Description:
    '     Typed table class 
    ' **********************************************************************************************
    Partial Friend Class clsDtmWelderName
        Inherits TypedTableBase(Of clsDrmWelderName)

        ' Column objects
        Private m_dcWelderName As DataColumn
        Private m_dcSortOrder As DataColumn

        ' **********************************************************************************************
        '   clsDtmWelderName
        '
        '   Description:
        '     (Constructor) Initializes a new instance of a clsDtmWelderName object.
        ' **********************************************************************************************
        Public Sub New()
            MyBase.New()
            Me.TableName = "mWelderName"
            ' BeginInit and EndInit bracket InitClass, so the table is in its initializing state
            ' while InitClass runs. TableName is set before that.
            BeginInit()
            InitClass()
            EndInit()
        End Sub

        ' **********************************************************************************************
        '   clsDtmWelderName
        '
        '   Description:
        '     (Internal constructor) Initializes a clsDtmWelderName object using an existing
        '     DataTable object.
        '
        '   Parameters:
        '     table = The source table.
        ' **********************************************************************************************
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()

            ' Only table-level settings are copied; no columns or rows are taken from table. table
            ' must belong to a DataSet, because table.DataSet is read without a check.
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when the source table overrides
            ' its DataSet's value. Otherwise they keep inheriting from whatever DataSet this table
            ' joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then _
                Me.CaseSensitive = table.CaseSensitive
            ' Locales are compared by culture name, for example "en-US".
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then _
                Me.Locale = table.Locale
            If (table.Namespace <> table.DataSet.Namespace) Then _
                Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ' **********************************************************************************************
        '   clsDtmWelderName
        '
        '   Description:
        '     (Protected constructor) Initializes a clsDtmWelderName object using serialized
        '     data.
        '
        '   Parameters:
        '     info    = The serialized object data.
        '     context = The source for this deserialization.
        ' **********************************************************************************************
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the table from the serialized data. InitVars runs only
            ' after that.
            MyBase.New(info, context)
            InitVars()
        End Sub

        ' **********************************************************************************************
        '   WelderNameColumn
        '
        '   Description:
        '     Column accessor property; refers to the column "WelderName".
        ' **********************************************************************************************
        Public ReadOnly Property WelderNameColumn() As DataColumn
            Get
                Return Me.m_dcWelderName
            End Get
        End Property

        ' **********************************************************************************************
        '   SortOrderColumn
        '
        '   Description:
        '     Column accessor property; refers to the column "SortOrder".
        ' **********************************************************************************************
        Public ReadOnly Property SortOrderColumn() As DataColumn
            Get
                Return Me.m_dcSortOrder
            End Get
        End Property

        ' **********************************************************************************************
        '   Count
        '
        '   Description:
        '     Property: Get the number of rows in the client-side table.
        ' **********************************************************************************************
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts the rows held in memory, including rows marked Deleted, not the rows in
                ' the database.
                Return Me.Rows.Count()
            End Get
        End Property

        ' **********************************************************************************************
        '   Item (Count)
        '
        '   Description:
        '     Array accessor property; get the row based on the specified integer position index.
        '
        '   Parameters:
        '     index = The index of the row to retrieve.
        ' **********************************************************************************************
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrmWelderName
            Get
                ' index is zero-based, and a value outside 0 to Count - 1 throws
                ' IndexOutOfRangeException. The cast throws InvalidCastException if a row is not a
                ' clsDrmWelderName.
                Return CType(Me.Rows(index), clsDrmWelderName)
            End Get
        End Property


        ' **********************************************************************************************
        '   mWelderNameRowEvents (Event Declarations)
        '
        '   Description:
        '     Row change/delete events. 
        ' **********************************************************************************************
        Public Event mWelderNameRowChanging As mWelderNameRowChangeEventHandler
        Public Event mWelderNameRowChanged As mWelderNameRowChangeEventHandler
        Public Event mWelderNameRowDeleting As mWelderNameRowChangeEventHandler
        Public Event mWelderNameRowDeleted As mWelderNameRowChangeEventHandler

    End Class            ' clsDtmWelderName

#End Region         ' ****************************** Typed Table Definition ********************************
End Class
