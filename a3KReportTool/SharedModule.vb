' Holds application-wide state and helpers: a colour theme, a Domino connection and database path,
' and a table of startup parameters. AddParam fills that table from "key=value" strings, and
' GetParam reads it back, giving an empty string for absent keys. The read-only properties turn
' specific keys into display text, a flag, a formatted date or an hour count. They read the table
' on every access, so they return their defaults until the matching AddParam call has run.
Imports Syncfusion.Windows.Forms

Module SharedModule

    Public selectedColorTheme As Office2007Theme = Office2007Theme.Black

#Region "a3KReportTool related code"
#Region "Consts"

    Private Const RT_PARAM_LICENCETYPE As String = "licenceType"
    Private Const RT_PARAM_ISPROCESS As String = "isProcess"
    Private Const RT_PARAM_CUSTOMERID As String = "customerId"
    Private Const RT_PARAM_EVALDATE As String = "evalDate"
    Private Const RT_PARAM_WORKHOURS As String = "processWorkHours"

#End Region

#Region "Variables"

    Public DominoConnect As DominoConnect
    Public DominoDatabasePath As String
    ''' <summary>
    ''' Keys use the Hashtable's default string comparison, so they are case-sensitive.
    ''' </summary>
    Private InitParams As New Hashtable

#End Region

#Region "Functions"

#Region "General Functions"

    Public Sub ShowErrorMessage(ByVal ex As Exception)
        If ex.InnerException IsNot Nothing Then
            ' Only one level of inner exception is shown.
            MsgBox(ex.Message & vbLf & ex.InnerException.Message, MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
    End Sub

    Public Function RTMessageBox(ByVal message As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        ' Using disposes the form once ShowDialog returns its DialogResult.
        Using fm As New dlgFormMessage
            fm.msgButtons = buttons
            fm.msgIcon = icon
            fm.msgString = message
            fm.msgCaption = caption

            Return fm.ShowDialog
        End Using
    End Function

    Public Function NullValueToBlank(ByVal value As Object) As String
        If IsDBNull(value) Then
            Return ""
        Else
            ' Nothing is not DBNull, so it passes through as Nothing rather than "".
            Return CType(value, String)
        End If
    End Function

#End Region

#End Region

#Region "Init parameters related functions"

    Public Sub AddParam(ByVal pString As String)
        Try
            ' Strings without "=" are ignored. "a=b=c" splits into three parts, and only "a" and
            ' "b" are stored. A repeated key makes Hashtable.Add throw; the empty Catch swallows
            ' that, so the first value wins.
            If pString.Contains("=") Then
                Dim params() As String = pString.Split({"="c})
                InitParams.Add(params(0), params(1))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Function GetParam(ByVal key As String) As String
        If InitParams.ContainsKey(key) Then
            Return CType(InitParams(key), String)
        Else
            Return ""
        End If
    End Function

#Region "Properties"

    Public ReadOnly Property LicenceType() As String
        Get
            Dim lt As String = GetParam(RT_PARAM_LICENCETYPE)
            ' Any other value, including a missing key, gives "".
            Select Case lt
                Case "1" : Return My.Resources.RT_SMDO_TXT0002
                Case "2" : Return My.Resources.RT_SMDO_TXT0003
                Case "3" : Return My.Resources.RT_SMDO_TXT0004
                Case Else : Return ""
            End Select
        End Get
    End Property

    Public ReadOnly Property IsProcess() As Boolean
        Get
            Return GetParam(RT_PARAM_ISPROCESS) = "1"
        End Get
    End Property

    Public ReadOnly Property CustomerId() As String
        Get
            Return GetParam(RT_PARAM_CUSTOMERID)
        End Get
    End Property

    Public ReadOnly Property EvaluationDate() As String
        Get
            Dim result As String
            Dim evDate As String = GetParam(RT_PARAM_EVALDATE)
            If evDate = "" OrElse evDate.Length <> 8 OrElse Not IsNumeric(evDate) Then Return ""
            Try
                ' The text is read as yyyyMMdd and shown in the current culture's short date
                ' pattern. A month of 13 makes the Date constructor throw, so the raw eight digits
                ' are returned instead.
                Dim evDateTime As New Date(CType(evDate.Substring(0, 4), Integer), CType(evDate.Substring(4, 2), Integer), CType(evDate.Substring(6, 2), Integer))
                result = evDateTime.ToString("d")
            Catch ex As Exception
                result = evDate
            End Try
            Return result
        End Get
    End Property

    Public ReadOnly Property WorkHours() As Double
        Get
            ' 800 - 8 часов
            Dim res As String = GetParam(RT_PARAM_WORKHOURS)
            If res = "" OrElse Not IsNumeric(res) Then Return 8
            ' The value is in hundredths of an hour, so "750" gives 7.5.
            Return CDbl(res) / 100
        End Get
    End Property

#End Region

#End Region

#End Region

End Module
