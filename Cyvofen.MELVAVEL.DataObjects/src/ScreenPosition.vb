Imports TorreTo.Data
Imports System.Data.SqlClient

''' <summary>
''' A plain row and column pair with no database mapping. Both default to 0.
''' </summary>
Public Class ScreenPosition
    Private m_Row As Integer = 0
    ''' <summary>
    ''' Row and Column accept any Integer, negatives included, because this class enforces no
    ''' bounds.
    ''' </summary>
    Public Property Row() As Integer
        Get
            Return m_Row
        End Get
        Set(ByVal Value As Integer)
            m_Row = Value
        End Set
    End Property

    Private m_Column As Integer = 0
    Public Property Column() As Integer
        Get
            Return m_Column
        End Get
        Set(ByVal Value As Integer)
            m_Column = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Arguments go in row-then-column order, so New ScreenPosition(2, 5) gives Row 2 and Column 5,
    ''' both stored as given.
    ''' </summary>
    Public Sub New(ByVal RowPosition As Integer, ByVal ColumnPosition As Integer)
        m_Row = RowPosition
        m_Column = ColumnPosition
    End Sub
End Class
