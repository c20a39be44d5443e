' Stand-in for the Composite UI Application Block library: the workspaces that show views.
Namespace Microsoft.Practices.CompositeUI

    Public Interface IWorkspace
        Sub Show(ByVal smartPart As Object)
        ''' <summary>Closes the view when this workspace shows it; other views are left alone.</summary>
        Sub Close(ByVal smartPart As Object)
    End Interface

End Namespace

Namespace Microsoft.Practices.CompositeUI.WinForms

    ''' <summary>A panel that shows a non-top-level form docked in it, in front of the others.</summary>
    Public Class DeckWorkspace
        Inherits Panel
        Implements IWorkspace

        Public Overloads Sub Show(ByVal smartPart As Object) Implements IWorkspace.Show
            Dim view As Control = CType(smartPart, Control)
            view.Dock = DockStyle.Fill
            If TypeOf view Is Form Then CType(view, Form).FormBorderStyle = FormBorderStyle.None
            Controls.Add(view)
            view.Show()
            view.BringToFront()
        End Sub

        Public Sub Close(ByVal smartPart As Object) Implements IWorkspace.Close
            If Controls.Contains(CType(smartPart, Control)) Then
                Controls.Remove(CType(smartPart, Control))
                CType(smartPart, Form).Close()
            End If
        End Sub
    End Class

    ''' <summary>Shows each non-top-level form in a window of its own.</summary>
    Public Class WindowWorkspace
        Implements IWorkspace

        Private ReadOnly _windows As New Dictionary(Of Object, Form)

        Public Sub Show(ByVal smartPart As Object) Implements IWorkspace.Show
            Dim view As Form = CType(smartPart, Form)
            Dim window As New Form()
            window.Text = view.Text
            window.ClientSize = view.Size
            window.StartPosition = FormStartPosition.CenterScreen
            view.Dock = DockStyle.Fill
            window.Controls.Add(view)
            _windows(smartPart) = window
            AddHandler view.FormClosed, Sub(sender, e) Close(smartPart)
            view.Show()
            window.Show()
        End Sub

        Public Sub Close(ByVal smartPart As Object) Implements IWorkspace.Close
            If _windows.ContainsKey(smartPart) Then
                Dim window As Form = _windows(smartPart)
                _windows.Remove(smartPart)
                CType(smartPart, Form).Close()
                window.Close()
            End If
        End Sub
    End Class

End Namespace
