' Describes one entry shown by a StatusList: a text, a status from CurrentStatus, and a Short
' progress value bounded by Minimum and Maximum. The Text, Status and Value setters store their
' value and then call DrawItems on Parent. The parameterless constructor gives Parent a new
' StatusList, so those setters have a list to call before the item is added to a collection. The
' type converter lets designer serialization rebuild the item through that same parameterless
' constructor.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization


<TypeConverter(GetType(StatusItemConverter))> _
<ToolboxItem(False)> _
<DesignTimeVisible(False)> _
Public Class StatusItem
    Inherits Component

    Public Enum CurrentStatus
        Failed = 0
        Pending = 1
        Complete = 2
        Running = 3
    End Enum

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    Private _text As String = "Status message goes here"
    Private _status As CurrentStatus = CurrentStatus.Pending
    Private _Minimum As Short = 0
    Private _Maximum As Short = 100
    Private _Value As Short = 0

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Chains to the parameterless constructor first, so Parent is set before the item joins
        ' the container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            container.Add(Me)
        End If
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    <Category("Behavior")> Public Property Minimum() As Short
        Get
            Return _Minimum
        End Get
        Set(ByVal value As Short)
            ' Keeps Minimum no greater than Maximum by ignoring a larger value with no error, so
            ' to raise both bounds, set Maximum first.
            If value <= Maximum Then _Minimum = value
        End Set
    End Property
    <Category("Behavior")> Public Property Maximum() As Short
        Get
            Return _Maximum
        End Get
        Set(ByVal value As Short)
            ' Mirrors the Minimum rule: with Minimum 10, setting Maximum to 5 leaves it unchanged.
            If value >= Minimum Then _Maximum = value
        End Set
    End Property
    <Category("Behavior")> Public Property Value() As Short
        Get
            Return _Value
        End Get
        Set(ByVal value As Short)
            ' A value outside the range is dropped with no error and no redraw; with the defaults
            ' 0 and 100, setting 150 leaves Value as it was.
            If value >= Minimum And value <= Maximum Then
                _Value = value
                Parent.DrawItems()
            End If
        End Set
    End Property

    <Category("Custom Properties"), _
  Description("The status of the item")> _
  Public Property Status() As CurrentStatus
        Get
            Return _status
        End Get
        Set(ByVal Value As CurrentStatus)

            _status = Value
            Parent.DrawItems()
        End Set
    End Property

    <Category("Custom Properties"), _
    Description("The text associated with the item")> _
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal Value As String)
            _text = Value
            Parent.DrawItems()
        End Set
    End Property

    Friend Parent As StatusList = Nothing
    Friend Bounds As Rectangle

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        Parent = New StatusList
    End Sub

End Class
