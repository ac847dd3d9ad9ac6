' Defines two plain data holders for drawing operations. OperateObject records one operation with
' its kind, color, line width and an untyped payload. DrawTextData is one payload shape, carrying
' text, font, target rectangle and a completion flag. Because Data is typed as Object, code that
' reads it must cast it to the payload type that goes with each OperateType.
Imports System.Drawing

Friend Class OperateObject
    Private _operateType As OperateType
    Private _color As Color
    ''' <summary>
    ''' Nothing here checks that the payload matches OperateType.
    ''' </summary>
    Private _data As Object
    ''' <summary>
    ''' Defaults to 1 both here and in the constructor's optional parameter, so the parameterless
    ''' constructor and a call that omits lineWidth agree.
    ''' </summary>
    Private _lineWidth As Integer = 1
    Public Sub New()
    End Sub
    Public Sub New(operateType As OperateType, color As Color, data As Object, Optional ByVal lineWidth As Integer = 1)
        _operateType = operateType
        _color = color
        _data = data
        _lineWidth = lineWidth
    End Sub
    Public Property OperateType As OperateType
        Get
            Return _operateType
        End Get
        Set(value As OperateType)
            _operateType = value
        End Set
    End Property
    Public Property Color As Color
        Get
            Return _color
        End Get
        Set(value As Color)
            _color = value
        End Set
    End Property
    Public Property Data As Object
        Get
            Return _data
        End Get
        Set(value As Object)
            _data = value
        End Set
    End Property
    Public Property LineWidth As Integer
        Get
            Return _lineWidth
        End Get
        Set(value As Integer)
            _lineWidth = value
        End Set
    End Property
End Class

Friend Class DrawTextData
    Private _text As String
    Private _font As Font
    ''' <summary>
    ''' Rectangle is a value type, so TextRect returns a copy; to move or resize the text area,
    ''' assign a whole new Rectangle.
    ''' </summary>
    Private _textRect As Rectangle
    ''' <summary>
    ''' Starts False in both constructors and changes only through the Completed property.
    ''' </summary>
    Private _completed As Boolean
    Public Sub New()

    End Sub

    ''' <summary>
    ''' The Font reference is stored as given; disposing it stays with whoever created it.
    ''' </summary>
    Public Sub New(text As String, font As Font, textRect As Rectangle)
        _text = text
        _font = font
        _textRect = textRect
    End Sub

    Public Property Text As String
        Get
            Return _text
        End Get
        Set(value As String)
            _text = value
        End Set
    End Property
    Public Property Font As Font
        Get
            Return _font
        End Get
        Set(value As Font)
            _font = value
        End Set
    End Property
    Public Property TextRect As Rectangle
        Get
            Return _textRect
        End Get
        Set(value As Rectangle)
            _textRect = value
        End Set
    End Property
    Public Property Completed As Boolean
        Get
            Return _completed
        End Get
        Set(value As Boolean)
            _completed = value
        End Set
    End Property
End Class
