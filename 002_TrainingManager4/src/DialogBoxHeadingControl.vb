''' <summary>
''' The white header band of a dialog: a large heading with a smaller sub-heading beneath it.
''' </summary>
Public Class DialogBoxHeadingControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Friend, so other forms of the assembly can restyle the heading label directly; it docks to
    ''' the top and grows with its text.
    ''' </summary>
    Friend lblHeading As New Label With {.Dock = DockStyle.Top, .AutoSize = True, .Padding = New Padding(6, 4, 0, 0),
        .Font = New Font("Tahoma", 12.0!), .ForeColor = Color.FromArgb(47, 97, 156)}
    Private lblSubHeading As New Label With {.Dock = DockStyle.Top, .AutoSize = True, .Padding = New Padding(14, 2, 0, 0)}

    Public Sub New()
        Me.BackColor = Color.White
        ' Both labels dock to the top, and the one added last sits highest, so adding the
        ' sub-heading first puts it beneath the heading.
        Me.Controls.Add(lblSubHeading)
        Me.Controls.Add(lblHeading)
    End Sub

    Public Property HeadingText() As String
        Get
            Return lblHeading.Text
        End Get
        Set(ByVal value As String)
            lblHeading.Text = value
        End Set
    End Property

    Public Property SubHeadingText() As String
        Get
            Return lblSubHeading.Text
        End Get
        Set(ByVal value As String)
            lblSubHeading.Text = value
        End Set
    End Property

End Class
