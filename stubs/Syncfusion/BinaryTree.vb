' Stand-in for Syncfusion.Collections.BinaryTree (Syncfusion Essential Grouping): the summary interface that
' Syncfusion.Grouping.Group.GetSummary returns.
Namespace Syncfusion.Collections.BinaryTree

    Public Interface ITreeTableSummary
    End Interface

End Namespace
