''' <summary>
''' Describes one day range, OrMore through OrLess inclusive, with its color, and serializes to XML
''' with the color written as an HTML string.
''' </summary>
Public Class DayColorModel
    Public Property OrMore As Integer
    Public Property OrLess As Integer
    <Xml.Serialization.XmlIgnore()>
    Public Property Color As Drawing.Color
    ''' <summary>
    ''' XML skips Color itself, so its value is written here as an HTML string under the element
    ''' name Color and converted back on load.
    ''' </summary>
    <Xml.Serialization.XmlElement("Color")>
    Public Property ColorHtml() As String
        Get
            Return System.Drawing.ColorTranslator.ToHtml(Me.Color)
        End Get
        Set(ByVal value As String)
            Me.Color = System.Drawing.ColorTranslator.FromHtml(value)
        End Set
    End Property
    ''' <summary>
    ''' List order matters, because lookups take the first range that contains a day.
    ''' </summary>
    Public Shared Function GetDefaultModels() As List(Of DayColorModel)
        Return New List(Of DayColorModel) From {
            New DayColorModel With {
                .OrMore = 120, .OrLess = 150, .Color = Color.Yellow
            },
            New DayColorModel With {
                .OrMore = 151, .OrLess = 180, .Color = Color.Pink
            },
            New DayColorModel With {
                .OrMore = 0, .OrLess = 20, .Color = Color.DeepPink
            }
        }
    End Function
End Class
