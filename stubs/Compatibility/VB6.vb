' Stand-in for Microsoft.VisualBasic.Compatibility.VB6: only the members that the menu bar calls.
Namespace VB6

    ''' <summary>
    ''' The designer's control array: a component that keeps each member's index.
    ''' </summary>
    Public MustInherit Class BaseControlArray
        Inherits Component
        Implements ISupportInitialize

        Protected ReadOnly Indexes As New Dictionary(Of Object, Short)

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Function GetIndex(ByVal o As Object) As Short
            Return Indexes(o)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Raises Click and MouseMove, with the label as sender, whenever a member label raises its own.
    ''' </summary>
    Public Class LabelArray
        Inherits BaseControlArray

        Public Event Click As EventHandler
        Public Event MouseMove As MouseEventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Sub SetIndex(ByVal o As Label, ByVal Index As Short)
            Indexes(o) = Index
            AddHandler o.Click, Sub(sender, e) RaiseEvent Click(sender, e)
            AddHandler o.MouseMove, Sub(sender, e) RaiseEvent MouseMove(sender, e)
        End Sub
    End Class

    Public Class ToolStripMenuItemArray
        Inherits BaseControlArray

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    ''' <summary>
    ''' A string that always holds exactly Length characters: what is assigned is padded with
    ''' spaces or cut.
    ''' </summary>
    Public Class FixedLengthString
        Private ReadOnly Length As Integer
        Private m_Value As String

        Public Sub New(ByVal Length As Integer)
            Me.Length = Length
            Value = ""
        End Sub

        Public Property Value() As String
            Get
                Return m_Value
            End Get
            Set(ByVal NewValue As String)
                m_Value = Left(NewValue & Space(Length), Length)
            End Set
        End Property
    End Class

    Public Module Support
        Private Const TwipsPerInch As Integer = 1440

        ' The screen's resolution in pixels per inch, read once.
        Private ReadOnly Dpi As SizeF = ScreenDpi()

        Private Function ScreenDpi() As SizeF
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return New SizeF(g.DpiX, g.DpiY)
            End Using
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * Dpi.Width / TwipsPerInch
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * Dpi.Height / TwipsPerInch
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerInch / Dpi.Width
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerInch / Dpi.Height
        End Function

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function
    End Module
End Namespace
