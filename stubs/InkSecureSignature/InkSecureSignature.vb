' Stand-in for the Tablet PC signature control (Microsoft.TabletPC.InkSecureSignature): a pad
' that captures mouse or pen strokes, shows the signer's name under them, and raises Signed when
' the signer accepts. Value holds the signer's name and the strokes in a compact text form (base64
' of the point data) that the program stores and loads again; Print draws them. A Value written
' by the original control cannot be read and loads as an empty signature.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.IO

Namespace Microsoft.TabletPC.InkSecureSignature

    Public Class InkSecureSignature
        Inherits UserControl

        Private Const ValuePrefix As String = "ISS1:"
        Private Const NameHeight As Integer = 22

        Private m_lstStrokes As New List(Of List(Of Point))
        Private m_lstCurrent As List(Of Point)
        Private m_strSignersName As String = ""
        Private m_strCaption As String = "Signer's Name: "
        Private m_blnComplete As Boolean
        Private ReadOnly m_btnAccept As New Button With {.Text = "Accept", .Width = 60, .Height = NameHeight}

        Public Event Signed As EventHandler

        Public Sub New()
            DoubleBuffered = True
            BackColor = SystemColors.Control
            m_btnAccept.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            Controls.Add(m_btnAccept)
            AddHandler m_btnAccept.Click, Sub() Accept()
            LayoutButton()
        End Sub

        ''' <summary>The size the program's forms give it, so a signature made in code prints the same.</summary>
        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(369, 142)
            End Get
        End Property

        <DefaultValue("")>
        Public Property SignersName As String
            Get
                Return m_strSignersName
            End Get
            Set(ByVal value As String)
                m_strSignersName = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property SignersNameCaption As String
            Get
                Return m_strCaption
            End Get
            Set(ByVal value As String)
                m_strCaption = If(value, "")
                Invalidate()
            End Set
        End Property

        ''' <summary>True once signed: the strokes are then locked until Reset.</summary>
        Public Property SignatureComplete As Boolean
            Get
                Return m_blnComplete
            End Get
            Set(ByVal value As Boolean)
                m_blnComplete = value
                m_btnAccept.Enabled = Not value
            End Set
        End Property

        ''' <summary>"ISS1:" then base64 of: the signer's name, the stroke count, and per stroke its point count and points.</summary>
        Public Property Value As String
            Get
                Using ms As New MemoryStream(), bw As New BinaryWriter(ms)
                    bw.Write(m_strSignersName)
                    bw.Write(m_lstStrokes.Count)
                    For Each stroke In m_lstStrokes
                        bw.Write(stroke.Count)
                        For Each pt In stroke
                            bw.Write(CShort(pt.X))
                            bw.Write(CShort(pt.Y))
                        Next
                    Next
                    bw.Flush()
                    Return ValuePrefix & Convert.ToBase64String(ms.ToArray())
                End Using
            End Get
            Set(ByVal value As String)
                m_lstStrokes = New List(Of List(Of Point))
                If value IsNot Nothing AndAlso value.StartsWith(ValuePrefix, StringComparison.Ordinal) Then
                    Try
                        Using br As New BinaryReader(New MemoryStream(Convert.FromBase64String(value.Substring(ValuePrefix.Length))))
                            Dim strName = br.ReadString()
                            Dim lstStrokes As New List(Of List(Of Point))
                            For s = 1 To br.ReadInt32()
                                Dim stroke As New List(Of Point)
                                For p = 1 To br.ReadInt32()
                                    stroke.Add(New Point(br.ReadInt16(), br.ReadInt16()))
                                Next
                                lstStrokes.Add(stroke)
                            Next
                            m_strSignersName = strName
                            m_lstStrokes = lstStrokes
                        End Using
                    Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is EndOfStreamException
                    End Try
                End If
                Invalidate()
            End Set
        End Property

        Public Sub Reset()
            m_lstStrokes = New List(Of List(Of Point))
            m_lstCurrent = Nothing
            SignatureComplete = False
            Invalidate()
        End Sub

        Private Sub Accept()
            If m_blnComplete OrElse m_lstStrokes.Count = 0 Then Return
            SignatureComplete = True
            RaiseEvent Signed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Draws the signature as the control shows it (white pad, ink, name) with its top left at pt.</summary>
        Public Sub Print(ByVal g As Graphics, ByVal pt As Point)
            Dim state = g.Save()
            g.TranslateTransform(pt.X, pt.Y)
            DrawSignature(g)
            g.Restore(state)
        End Sub

        Private Sub DrawSignature(ByVal g As Graphics)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using br As New SolidBrush(Color.White)
                g.FillRectangle(br, 0, 0, Width, Height)
            End Using
            Using pen As New Pen(Color.Black, 2) With {.StartCap = LineCap.Round, .EndCap = LineCap.Round, .LineJoin = LineJoin.Round}
                For Each stroke In m_lstStrokes
                    If stroke.Count = 1 Then g.FillEllipse(Brushes.Black, stroke(0).X - 1, stroke(0).Y - 1, 2, 2)
                    If stroke.Count > 1 Then g.DrawLines(pen, stroke.ToArray())
                Next
                g.DrawLine(Pens.Gray, 4, Height - NameHeight - 2, Width - 4, Height - NameHeight - 2)
            End Using
            Using f As New Font(Font.FontFamily, 8.25F)
                g.DrawString(m_strCaption & m_strSignersName, f, Brushes.Black, 4, Height - NameHeight + 3)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            DrawSignature(e.Graphics)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If m_blnComplete OrElse e.Button <> MouseButtons.Left OrElse e.Y > Height - NameHeight - 2 Then Return
            m_lstCurrent = New List(Of Point) From {e.Location}
            m_lstStrokes.Add(m_lstCurrent)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If m_lstCurrent Is Nothing Then Return
            m_lstCurrent.Add(New Point(Math.Max(0, Math.Min(Width - 1, e.X)), Math.Max(0, Math.Min(Height - NameHeight - 3, e.Y))))
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_lstCurrent = Nothing
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            LayoutButton()
        End Sub

        Private Sub LayoutButton()
            m_btnAccept.Location = New Point(Width - m_btnAccept.Width - 2, Height - NameHeight)
        End Sub
    End Class

End Namespace
