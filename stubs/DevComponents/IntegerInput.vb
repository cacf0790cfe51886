' Stand-in for DotNetBar (not available here): the integer input box on a NumericUpDown.
Namespace DevComponents.Editors
    ' An Integer Value kept between MinValue and MaxValue; the up/down buttons (Controls(0) on .NET and
    ' Mono) show when ShowUpDown. BeginInit/EndInit (ISupportInitialize) come from NumericUpDown.
    Public Class IntegerInput
        Inherits NumericUpDown

        Public Property BackgroundStyle As New DevComponents.DotNetBar.StyleInfo
        Public Property ButtonFreeText As New DevComponents.DotNetBar.InputButton

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
            ShowUpDown = False
        End Sub

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property

        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(value As Integer)
                Minimum = value
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(value As Integer)
                Maximum = value
            End Set
        End Property

        Public Property ShowUpDown As Boolean
            Get
                Return Controls(0).Visible
            End Get
            Set(value As Boolean)
                Controls(0).Visible = value
            End Set
        End Property
    End Class
End Namespace
