' The base forms of the screens and popups.
Namespace Infrastructure.Layout

    ''' <summary>A screen: a header strip with HeaderText, a focus holder and the modified labels.</summary>
    Public Class BaseClass_Form
        Inherits Form

        ''' <summary>
        ''' Private, so derived screens reach the header text only through HeaderText.
        ''' </summary>
        Private ReadOnly lblHeader As New Label()
        Protected txtFocus As New TextBox()
        Protected lblModifiedDate As New Label()
        Protected lblModifiedUser As New Label()

        Public Sub New()
            lblHeader.Dock = DockStyle.Top
            lblHeader.Height = 25
            lblHeader.TextAlign = ContentAlignment.MiddleLeft
            lblHeader.BackColor = Color.MidnightBlue
            lblHeader.ForeColor = Color.WhiteSmoke
            lblHeader.Font = New Font("Tahoma", 10.0!, FontStyle.Bold)
            ' Placed off the visible area and one pixel square so it can hold focus without being
            ' seen.
            txtFocus.Location = New Point(-100, -100)
            txtFocus.Size = New Size(1, 1)
            lblModifiedUser.Dock = DockStyle.Bottom
            lblModifiedDate.Dock = DockStyle.Bottom
            ' Docking is laid out from the last control added to the first, so lblModifiedUser
            ' docks first and sits lowest, with lblModifiedDate above it.
            Controls.AddRange(New System.Windows.Forms.Control() {lblHeader, txtFocus, lblModifiedDate, lblModifiedUser})
        End Sub

        Public Property HeaderText As String
            Get
                Return lblHeader.Text
            End Get
            Set(ByVal value As String)
                lblHeader.Text = value
            End Set
        End Property
    End Class

    ''' <summary>A popup with the modified labels.</summary>
    Public Class BaseClass_Simple_Popup
        Inherits Form

        Protected lblModifiedDate As New Label()
        Protected lblModifiedUser As New Label()

        Public Sub New()
            lblModifiedDate.AutoSize = True
            lblModifiedUser.AutoSize = True
            ' Neither label is docked or placed, so both start at the top-left corner until a
            ' derived popup moves them.
            Controls.AddRange(New System.Windows.Forms.Control() {lblModifiedDate, lblModifiedUser})
        End Sub
    End Class

End Namespace
