Public Class hgExBindingSource
    Inherits BindingSource

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' MyClass.New runs this class's parameterless constructor, so InitializeComponent runs
        ' before the instance joins the container.
        MyClass.New()
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This overload skips InitializeComponent, leaving components Nothing; Dispose allows for
    ''' that.
    ''' </summary>
    Public Sub New(ByVal dataSource As Object, ByVal dataMember As String)
        MyBase.New(dataSource, dataMember)
    End Sub

    ''' <summary>
    ''' The new item becomes the current one, as the callers expect (Mono leaves the old one current).
    ''' </summary>
    Public Overrides Function AddNew() As Object
        Dim item As Object = MyBase.AddNew()
        Me.Position = Me.Count - 1
        Return item
    End Function

    ''' <summary>
    ''' A position past the end selects the last item, as the callers expect (Mono keeps it as set).
    ''' </summary>
    Public Shadows Property Position() As Integer
        Get
            Return MyBase.Position
        End Get
        Set(ByVal value As Integer)
            MyBase.Position = Math.Max(0, Math.Min(value, Me.Count - 1))
        End Set
    End Property

    ''' <summary>
    ''' A new list is set from the first item, so that a shorter one has no position past its end
    ''' (Mono keeps the old position; .NET moves it to the last item).
    ''' </summary>
    Public Shadows Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            If MyBase.Position > 0 Then MyBase.Position = 0
            MyBase.DataSource = value
        End Set
    End Property

    ''' <summary>
    ''' The current item stays current when a sort moves it, as the callers expect (Mono keeps the
    ''' old index, so the item that slid into it became current). A new row that a sort moves as
    ''' its edit ends is then also reported added where it already stands; it stays current too
    ''' (Mono moves the position past it).
    ''' </summary>
    Protected Overrides Sub OnListChanged(ByVal e As System.ComponentModel.ListChangedEventArgs)
        Dim current As Object = If(e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded, Me.Current, Nothing)
        MyBase.OnListChanged(e)
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemMoved AndAlso MyBase.Position = e.OldIndex Then MyBase.Position = e.NewIndex
        If current IsNot Nothing AndAlso current Is Me.List(e.NewIndex) Then MyBase.Position = e.NewIndex
    End Sub

    Private _isCurrentDirtyFlag As Boolean = False
    Public Property IsCurrentDirty() As Boolean
        Get
            Return _isCurrentDirtyFlag
        End Get
        Set(ByVal value As Boolean)
            ' SetCurrentDirty fires only on a change from False to True; setting True again or
            ' clearing raises nothing.
            If _isCurrentDirtyFlag <> value Then
                _isCurrentDirtyFlag = value
                If value = True Then OnSetCurrentDirty(New EventArgs)
            End If
        End Set
    End Property
    Public Event SetCurrentDirty(ByVal sender As Object, ByVal e As EventArgs)
    Protected Overridable Sub OnSetCurrentDirty(ByVal e As EventArgs)
        RaiseEvent SetCurrentDirty(Me, e)
    End Sub

    Private _autoSaveFlag As Boolean
    Public Property AutoSave() As Boolean
        Get
            Return _autoSaveFlag
        End Get
        Set(ByVal value As Boolean)
            _autoSaveFlag = value
        End Set
    End Property

End Class
