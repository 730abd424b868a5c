Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace Itboy.Components

<Flags>
Public Enum ValidationType
    None = 0
    Required = 1
    RegularExpression = 2
    Compare = 4
End Enum

Public Enum ValidationCompareOperator
    Equal
End Enum

''' <summary>
''' Gives each control it is set on a set of checks (required, regular expression, compare with
''' another control). Validate runs them in the order the controls were given, marks each failing
''' control with its message and focuses the first one.
''' </summary>
Public Class Validator
    Inherits Component
    Implements IExtenderProvider

    Private Class Rule
        Public Type As ValidationType
        Public RequiredMessage As String = ""
        Public RegularExpression As String = ""
        Public RegularExpressionMessage As String = ""
        Public ComparedControl As Control
        Public CompareOperator As ValidationCompareOperator
        Public CompareMessage As String = ""
    End Class

    Private ReadOnly _controls As New List(Of Control)
    Private ReadOnly _rules As New Dictionary(Of Control, Rule)
    Private ReadOnly _errors As New ErrorProvider()

    Public Sub New()
    End Sub

    Public Sub New(container As IContainer)
        container.Add(Me)
    End Sub

    Public Function CanExtend(extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
        Return TypeOf extendee Is Control
    End Function

    Private Function RuleOf(control As Control) As Rule
        If Not _rules.ContainsKey(control) Then
            _rules(control) = New Rule()
            _controls.Add(control)
        End If
        Return _rules(control)
    End Function

    Public Sub SetType(control As Control, value As ValidationType)
        RuleOf(control).Type = value
    End Sub

    Public Sub SetRequiredMessage(control As Control, value As String)
        RuleOf(control).RequiredMessage = value
    End Sub

    Public Sub SetRegularExpression(control As Control, value As String)
        RuleOf(control).RegularExpression = value
    End Sub

    Public Sub SetRegularExpressionMessage(control As Control, value As String)
        RuleOf(control).RegularExpressionMessage = value
    End Sub

    Public Sub SetComparedControl(control As Control, value As Control)
        RuleOf(control).ComparedControl = value
    End Sub

    Public Sub SetCompareOperator(control As Control, value As ValidationCompareOperator)
        RuleOf(control).CompareOperator = value
    End Sub

    Public Sub SetCompareMessage(control As Control, value As String)
        RuleOf(control).CompareMessage = value
    End Sub

    ''' <summary>Returns Nothing when the control passes, else the message of the first failed check.</summary>
    Private Function Check(control As Control, rule As Rule) As String
        Dim text As String = control.Text
        If (rule.Type And ValidationType.Required) <> 0 AndAlso text.Trim() = "" Then
            Return rule.RequiredMessage
        End If
        ' An empty field or pattern is left to the required check.
        If (rule.Type And ValidationType.RegularExpression) <> 0 AndAlso text <> "" AndAlso rule.RegularExpression <> "" Then
            If Not Regex.IsMatch(text, "^(?:" & rule.RegularExpression & ")$") Then
                Return rule.RegularExpressionMessage
            End If
        End If
        If (rule.Type And ValidationType.Compare) <> 0 AndAlso rule.ComparedControl IsNot Nothing Then
            If text <> rule.ComparedControl.Text Then
                Return rule.CompareMessage
            End If
        End If
        Return Nothing
    End Function

    Public Function Validate() As Boolean
        Dim firstFailed As Control = Nothing
        For Each control As Control In _controls
            Dim message As String = Check(control, _rules(control))
            _errors.SetError(control, If(message, ""))
            If message IsNot Nothing AndAlso firstFailed Is Nothing Then
                firstFailed = control
            End If
        Next
        If firstFailed IsNot Nothing Then
            firstFailed.Focus()
        End If
        Return firstFailed Is Nothing
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            _errors.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
