''' <summary>
''' Tool tip controller of the report chart; cReport only declares one.
''' </summary>
Public Class ChartFancyToolTipController
End Class
