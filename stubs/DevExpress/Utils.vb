' Stand-in for the vendor's DevExpress.Utils namespace (appearance, look-and-feel, formats, tool tips).
' Written from the calls in src/: an appearance applies its font and colours to the control that owns
' it and its horizontal alignment to an owning text box; skins, formats and tool tips are only kept.
Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        Near
        Center
        Far
    End Enum

    Public Enum FormatType
        None
        DateTime
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        Cursor
    End Enum

    Public Enum ToolTipIconType
        None
        Warning
    End Enum

    ''' <summary>Which of an appearance's values are meant to be used (kept only).</summary>
    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    ''' <summary>Text alignment; Near/Center/Far is given to an owning TextBox.</summary>
    Public Class TextOptions
        Private ReadOnly owner As Control
        Private _hAlignment As HorzAlignment
        Public Sub New(owner As Control)
            Me.owner = owner
        End Sub
        Public Property HAlignment As HorzAlignment
            Get
                Return _hAlignment
            End Get
            Set(value As HorzAlignment)
                _hAlignment = value
                If TypeOf owner Is TextBox Then
                    DirectCast(owner, TextBox).TextAlign = If(value = HorzAlignment.Center, HorizontalAlignment.Center, If(value = HorzAlignment.Far, HorizontalAlignment.Right, HorizontalAlignment.Left))
                End If
            End Set
        End Property
    End Class

    ''' <summary>Font and colours of a control; Font, ForeColor and BackColor are set on the owning control.</summary>
    Public Class AppearanceObject
        Private ReadOnly owner As Control
        Private _font As Font
        Private _foreColor As Color
        Private _backColor As Color
        Public Sub New(owner As Control)
            Me.owner = owner
            TextOptions = New TextOptions(owner)
        End Sub
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As TextOptions
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property FontStyleDelta As FontStyle
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public Property Font As Font
            Get
                Return If(_font, owner?.Font)
            End Get
            Set(value As Font)
                _font = value
                If owner IsNot Nothing AndAlso value IsNot Nothing Then owner.Font = value
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                If owner IsNot Nothing Then owner.ForeColor = value
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                If owner IsNot Nothing Then owner.BackColor = value
            End Set
        End Property
    End Class

    ''' <summary>Skin choice of a control (kept only; the stand-ins draw as plain Windows Forms).</summary>
    Public Class LookAndFeelSettings
        Public Property SkinName As String = ""
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

    ''' <summary>Display or edit format of a value (kept only).</summary>
    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType
    End Class

    Public Class ToolTipItem
        Public Property AllowHtmlText As DefaultBoolean
        Public ReadOnly Property Appearance As New AppearanceObject(Nothing)
        Public Property Text As String = ""
    End Class

    ''' <summary>A tool tip made of items; a control given one shows the items' text as its tool tip.</summary>
    Public Class SuperToolTip
        Public Property AllowHtmlText As DefaultBoolean
        Public ReadOnly Property Items As New List(Of ToolTipItem)
        Public Overrides Function ToString() As String
            Return String.Join(vbCrLf, Items.Select(Function(item) item.Text.Trim())).Trim()
        End Function
    End Class

End Namespace
