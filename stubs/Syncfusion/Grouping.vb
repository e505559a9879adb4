' Stand-in for Syncfusion.Grouping (Syncfusion Essential Grouping): groups the rows of a source list by the
' grouped columns, in order, each level ascending, into nested groups with record counts and summaries.
Imports System.ComponentModel
Imports Syncfusion.Collections.BinaryTree

Namespace Syncfusion.Grouping

    Public Enum SummaryType
        DoubleAggregate
    End Enum

    Public Class SummaryDescriptor
        Public ReadOnly Property Name As String
        Public ReadOnly Property DataMember As String
        Public ReadOnly Property SummaryType As SummaryType
        Public Sub New(ByVal name As String, ByVal dataMember As String, ByVal summaryType As SummaryType)
            Me.Name = name : Me.DataMember = dataMember : Me.SummaryType = summaryType
        End Sub
    End Class

    Public Class GroupedColumnsCollection
        Inherits List(Of String)
        ''' <summary>
        ''' The direction is dropped in this stub, so every level is sorted ascending. Syncfusion
        ''' instead groups a column in the sort direction it is added with.
        ''' </summary>
        Public Overloads Sub Add(ByVal name As String, ByVal direction As ListSortDirection)
            Add(name)
        End Sub
    End Class

    Public Class TableDescriptor
        Public ReadOnly Property Summaries As New List(Of SummaryDescriptor)
        Public ReadOnly Property GroupedColumns As New GroupedColumnsCollection
    End Class

    Public Class Engine
        Implements IDisposable
        Private m_list As IList
        Public ReadOnly Property TableDescriptor As New TableDescriptor

        Public Sub SetSourceList(ByVal list As IList)
            m_list = list
        End Sub

        ' Groups the source list as the descriptor says at the time of the call.
        Public ReadOnly Property Table As Table
            Get
                ' Each read groups the list afresh and returns a new Table. Syncfusion's engine
                ' instead keeps one Table and updates it as the list or the descriptor changes.
                Dim props As PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(m_list)
                Dim records As List(Of Record) = m_list.Cast(Of Object).Select(Function(item) New Record(item, props)).ToList()
                Return New Table(New Group(Nothing, Nothing, records, Me.TableDescriptor))
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            m_list = Nothing
        End Sub
    End Class

    Public Class Table
        Public ReadOnly Property TopLevelGroup As Group
        Friend Sub New(ByVal top As Group)
            TopLevelGroup = top
        End Sub
    End Class

    Public Class Record
        Private ReadOnly m_item As Object
        Private ReadOnly m_props As PropertyDescriptorCollection
        Friend Sub New(ByVal item As Object, ByVal props As PropertyDescriptorCollection)
            m_item = item : m_props = props
        End Sub
        Public Function GetValue(ByVal name As String) As Object
            Return m_props(name).GetValue(m_item)
        End Function
    End Class

    Public Class Group
        Private ReadOnly m_summaries As New Dictionary(Of String, ITreeTableSummary)
        Public ReadOnly Property Category As Object
        Public ReadOnly Property ParentGroup As Group
        Public ReadOnly Property GroupLevel As Integer
        Public ReadOnly Property Records As List(Of Record)
        Public ReadOnly Property Groups As New GroupsInDetailsCollection

        ' Level n groups by GroupedColumns(n); nulls sort first. Groups of the last level keep their records.
        Friend Sub New(ByVal parent As Group, ByVal category As Object, ByVal records As List(Of Record), ByVal descriptor As TableDescriptor)
            ParentGroup = parent : Me.Category = category : Me.Records = records
            GroupLevel = If(parent Is Nothing, -1, parent.GroupLevel + 1)
            For Each s As SummaryDescriptor In descriptor.Summaries
                m_summaries(s.Name) = New DoubleAggregateSummary(records.Select(Function(r) r.GetValue(s.DataMember)))
            Next
            If GroupLevel + 1 < descriptor.GroupedColumns.Count Then
                Dim column As String = descriptor.GroupedColumns(GroupLevel + 1)
                For Each g In records.GroupBy(Function(r) r.GetValue(column)).OrderBy(Function(x) x.Key, Comparer(Of Object).Create(AddressOf CompareValues))
                    Groups.Add(New Group(Me, g.Key, g.ToList(), descriptor))
                Next
            End If
        End Sub

        Private Shared Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            If IsDBNull(a) OrElse IsDBNull(b) Then Return -IsDBNull(a).CompareTo(IsDBNull(b))
            Return System.Collections.Comparer.Default.Compare(a, b)
        End Function

        Public Function GetRecordCount() As Integer
            Return Records.Count
        End Function

        Public Function GetSummary(ByVal name As String) As ITreeTableSummary
            Return m_summaries(name)
        End Function
    End Class

    Public Class GroupsInDetailsCollection
        Inherits List(Of Group)
        Public Shadows Function GetEnumerator() As GroupsInDetailsCollectionEnumerator
            Return New GroupsInDetailsCollectionEnumerator(Me)
        End Function
    End Class

    Public Class GroupsInDetailsCollectionEnumerator
        Private ReadOnly m_groups As List(Of Group)
        Private m_index As Integer = -1
        Friend Sub New(ByVal groups As List(Of Group))
            m_groups = groups
        End Sub
        Public ReadOnly Property Current As Group
            Get
                Return m_groups(m_index)
            End Get
        End Property
        Public Function MoveNext() As Boolean
            m_index += 1
            Return m_index < m_groups.Count
        End Function
    End Class

    ' Sum, count and average of the values that are not null.
    Public Class DoubleAggregateSummary
        Implements ITreeTableSummary
        Private ReadOnly m_count As Integer
        Public ReadOnly Property Sum As Double
        Friend Sub New(ByVal values As IEnumerable(Of Object))
            For Each v As Object In values
                If v Is Nothing OrElse IsDBNull(v) Then Continue For
                Sum += Convert.ToDouble(v)
                m_count += 1
            Next
        End Sub
        Public ReadOnly Property Average As Double
            Get
                Return If(m_count = 0, 0, Sum / m_count)
            End Get
        End Property
    End Class

End Namespace
