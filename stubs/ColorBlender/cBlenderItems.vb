' Stands in for the ColorBlender library: the blend types and their design-time converter.
<TypeConverter(GetType(cBlendConverter))>
Public Class cBlenderItems
    Public Enum eBlendGradientType
        LinearGradientBrush
        PathGradientBrush
    End Enum
    Public Enum eBlendPathShape
        Ellipse
        Rectangle
    End Enum
    Public Property BlendGradientMode As LinearGradientMode
    Public Property BlendGradientType As eBlendGradientType
    Public Property BlendPathShape As eBlendPathShape
    Public Property BorderColor As Color = Color.Black
    Public Property cbColor As Color() = {Color.White, Color.Black}
    Public Property cbPosition As Single() = {0.0!, 1.0!}
    Public Property FocalPoints As New cFocalPoints
End Class

<TypeConverter(GetType(cBlendConverter))>
Public Class cFocalPoints
    Public Property CenterPtX As Single = 0.5!
    Public Property CenterPtY As Single = 0.5!
    Public Property FocusPtX As Single
    Public Property FocusPtY As Single
End Class

Public Class cBlendConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        Return destinationType Is GetType(InstanceDescriptor) OrElse MyBase.CanConvertTo(context, destinationType)
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        If destinationType Is GetType(InstanceDescriptor) Then Return New InstanceDescriptor(value.GetType.GetConstructor(Type.EmptyTypes), Nothing, False)
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
