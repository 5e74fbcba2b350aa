' Screen of Home's Admin > Name Change item.
Partial Public Class Admin
End Class
