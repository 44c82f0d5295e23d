' Stands in for Infragistics (the vendor's WinForms controls): UltraWinCalcManager, which works
' out the grid column formulas ([Column] references, + - * / &, comparisons, IF) row by row.
Imports System.Globalization
Imports Infragistics.Win.UltraWinGrid

Namespace Infragistics.Win.UltraWinCalcManager

    Public Class UltraCalcManager
        Inherits Component
        Implements ISupportInitialize

        Public Event CalculationsCompleted(sender As Object, e As EventArgs)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ContainingControl As ContainerControl

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Evaluates every formula column of the given rows and writes the results into the
        ''' cells (a cell whose formula fails gets no value).</summary>
        Friend Sub Calculate(grid As UltraGrid, rows As List(Of UltraGridRow))
            Dim cols = grid.Band0.Columns.List.Where(Function(c) Not String.IsNullOrEmpty(c.Formula)).ToList()
            For Each row In rows
                Dim done As New Dictionary(Of UltraGridColumn, Object)
                For Each c In cols
                    Dim v = New Evaluator(grid, row, done).Column(c)
                    grid.SetFormulaValue(New UltraGridCell(row, c), v)
                Next
            Next
            RaiseEvent CalculationsCompleted(Me, EventArgs.Empty)
        End Sub

        Private Class FormulaError
            Inherits Exception
        End Class

        ''' <summary>A recursive-descent reader of one formula over one row.</summary>
        Private Class Evaluator
            Private ReadOnly m_grid As UltraGrid
            Private ReadOnly m_row As UltraGridRow
            Private ReadOnly m_done As Dictionary(Of UltraGridColumn, Object)
            Private m_text As String
            Private m_pos As Integer

            Public Sub New(grid As UltraGrid, row As UltraGridRow, done As Dictionary(Of UltraGridColumn, Object))
                m_grid = grid : m_row = row : m_done = done
            End Sub

            ''' <summary>A column's value: its formula's result (worked out once), else the cell.</summary>
            Public Function Column(c As UltraGridColumn) As Object
                If String.IsNullOrEmpty(c.Formula) Then Return m_grid.GetValue(m_row.View, c)
                If m_done.ContainsKey(c) Then Return m_done(c)
                m_done(c) = DBNull.Value
                Dim result As Object
                Try
                    Dim inner As New Evaluator(m_grid, m_row, m_done) With {.m_text = c.Formula}
                    result = inner.Expr()
                    inner.Skip()
                    If inner.m_pos < inner.m_text.Length Then Throw New FormulaError()
                Catch ex As FormulaError
                    ' A failing formula leaves DBNull in the cell here, for example on a division
                    ' by zero or a text operand in arithmetic. The Infragistics calc manager
                    ' instead gives the cell an error value such as #DIV/0!.
                    result = DBNull.Value
                Catch ex As InvalidCastException
                    result = DBNull.Value
                Catch ex As OverflowException
                    result = DBNull.Value
                Catch ex As DivideByZeroException
                    result = DBNull.Value
                End Try
                m_done(c) = result
                Return result
            End Function

            Private Sub Skip()
                While m_pos < m_text.Length AndAlso Char.IsWhiteSpace(m_text(m_pos))
                    m_pos += 1
                End While
            End Sub

            Private Function Accept(token As String) As Boolean
                Skip()
                If String.Compare(m_text, m_pos, token, 0, token.Length, StringComparison.OrdinalIgnoreCase) = 0 Then
                    m_pos += token.Length
                    Return True
                End If
                Return False
            End Function

            Private Sub Expect(token As String)
                If Not Accept(token) Then Throw New FormulaError()
            End Sub

            Private Function Expr() As Object
                Dim a = Additive()
                For Each op In {"<>", "<=", ">=", "=", "<", ">"}
                    If Accept(op) Then
                        Dim c = Compare(a, Additive())
                        Select Case op
                            Case "<>" : Return c <> 0
                            Case "<=" : Return c <= 0
                            Case ">=" : Return c >= 0
                            Case "=" : Return c = 0
                            Case "<" : Return c < 0
                            Case Else : Return c > 0
                        End Select
                    End If
                Next
                Return a
            End Function

            Private Function Additive() As Object
                Dim a = Term()
                Do
                    If Accept("+") Then
                        a = Num(a) + Num(Term())
                    ElseIf Accept("-") Then
                        a = Num(a) - Num(Term())
                    ElseIf Accept("&") Then
                        a = Str(a) & Str(Term())
                    Else
                        Return a
                    End If
                Loop
            End Function

            Private Function Term() As Object
                Dim a = Unary()
                Do
                    If Accept("*") Then
                        a = Num(a) * Num(Unary())
                    ElseIf Accept("/") Then
                        a = Num(a) / Num(Unary())
                    Else
                        Return a
                    End If
                Loop
            End Function

            Private Function Unary() As Object
                If Accept("-") Then Return -Num(Unary())
                If Accept("+") Then Return Num(Unary())
                Return Primary()
            End Function

            Private Function Primary() As Object
                Skip()
                If m_pos >= m_text.Length Then Throw New FormulaError()
                Dim ch = m_text(m_pos)
                If Accept("(") Then
                    Dim v = Expr()
                    Expect(")")
                    Return v
                ElseIf ch = """"c Then
                    Return ReadString()
                ElseIf ch = "["c Then
                    Return Reference()
                ElseIf Char.IsDigit(ch) OrElse ch = "."c Then
                    Dim start = m_pos
                    While m_pos < m_text.Length AndAlso (Char.IsDigit(m_text(m_pos)) OrElse m_text(m_pos) = "."c)
                        m_pos += 1
                    End While
                    Return Decimal.Parse(m_text.Substring(start, m_pos - start), CultureInfo.InvariantCulture)
                ElseIf Accept("if") Then
                    Expect("(")
                    Dim cond = Expr()
                    Expect(",")
                    Dim a = Expr()
                    Expect(",")
                    Dim b = Expr()
                    Expect(")")
                    Return If(Truth(cond), a, b)
                ElseIf Accept("true") Then
                    Return True
                ElseIf Accept("false") Then
                    Return False
                End If
                Throw New FormulaError()
            End Function

            Private Function ReadString() As String
                Dim sb As New System.Text.StringBuilder()
                m_pos += 1
                Do
                    If m_pos >= m_text.Length Then Throw New FormulaError()
                    If m_text(m_pos) = """"c Then
                        If m_pos + 1 < m_text.Length AndAlso m_text(m_pos + 1) = """"c Then
                            sb.Append(""""c) : m_pos += 2
                        Else
                            m_pos += 1
                            Return sb.ToString()
                        End If
                    Else
                        sb.Append(m_text(m_pos)) : m_pos += 1
                    End If
                Loop
            End Function

            ''' <summary>[Key] of a column of the same row; a backslash escapes the next character.</summary>
            Private Function Reference() As Object
                Dim sb As New System.Text.StringBuilder()
                m_pos += 1
                While m_pos < m_text.Length AndAlso m_text(m_pos) <> "]"c
                    If m_text(m_pos) = "\"c AndAlso m_pos + 1 < m_text.Length Then m_pos += 1
                    sb.Append(m_text(m_pos))
                    m_pos += 1
                End While
                Expect("]")
                Dim c = m_grid.Band0.Columns.Find(sb.ToString())
                If c Is Nothing Then Throw New FormulaError()
                Return Column(c)
            End Function

            Private Shared Function Blank(v As Object) As Boolean
                Return v Is Nothing OrElse TypeOf v Is DBNull
            End Function

            Private Shared Function Str(v As Object) As String
                If Blank(v) Then Return ""
                If TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(Nothing, CultureInfo.CurrentCulture)
                Return v.ToString()
            End Function

            Private Shared Function TryNum(v As Object, ByRef d As Decimal) As Boolean
                If Blank(v) OrElse TypeOf v Is Boolean Then Return False
                If TypeOf v Is String Then Return Decimal.TryParse(CStr(v), NumberStyles.Float, CultureInfo.CurrentCulture, d)
                Try
                    d = Convert.ToDecimal(v, CultureInfo.InvariantCulture)
                    Return True
                Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                    Return False
                End Try
            End Function

            ''' <summary>Arithmetic needs numbers; a blank or text operand fails the formula.</summary>
            Private Shared Function Num(v As Object) As Decimal
                Dim d As Decimal
                If Not TryNum(v, d) Then Throw New FormulaError()
                Return d
            End Function

            Private Shared Function Compare(a As Object, b As Object) As Integer
                Dim x, y As Decimal
                If TryNum(a, x) AndAlso TryNum(b, y) Then Return x.CompareTo(y)
                Return String.Compare(Str(a), Str(b), StringComparison.OrdinalIgnoreCase)
            End Function

            Private Shared Function Truth(v As Object) As Boolean
                If TypeOf v Is Boolean Then Return CBool(v)
                Dim d As Decimal
                If TryNum(v, d) Then Return d <> 0
                Throw New FormulaError()
            End Function
        End Class
    End Class

End Namespace
