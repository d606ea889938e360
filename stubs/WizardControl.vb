' Stand-in for the WizardControl library (WizardControl.WizardPanel, OnUIChangeEventArgs), not available here: a panel that shows one of its UIPanels at a time.
Namespace Global.WizardControl
    Public Class OnUIChangeEventArgs
        Inherits EventArgs

        Public Property ActiveUIIndex As Integer
        Public Property CanMoveNextUI As Boolean = True
    End Class

    Public Class WizardPanel
        Inherits System.Windows.Forms.Panel

        Public Event OnNextUI(ByVal e As OnUIChangeEventArgs)
        Public Event OnPrevUI(ByVal e As OnUIChangeEventArgs)

        Public Property UIPanels As System.Windows.Forms.Panel() = New System.Windows.Forms.Panel() {}
        Private indice As Integer

        Public Sub StartWizard(ByVal form As System.Windows.Forms.Form)
            mostrarUI(0)
        End Sub

        Public Sub NextUI()
            Dim e As New OnUIChangeEventArgs With {.ActiveUIIndex = indice}
            RaiseEvent OnNextUI(e)
            If e.CanMoveNextUI AndAlso indice < UIPanels.Length - 1 Then mostrarUI(indice + 1)
        End Sub

        Public Sub PreviosUI()
            Dim e As New OnUIChangeEventArgs With {.ActiveUIIndex = indice}
            RaiseEvent OnPrevUI(e)
            If e.CanMoveNextUI AndAlso indice > 0 Then mostrarUI(indice - 1)
        End Sub

        Private Sub mostrarUI(ByVal novo As Integer)
            indice = novo
            For i As Integer = 0 To UIPanels.Length - 1
                UIPanels(i).Visible = (i = indice)
            Next
            If UIPanels.Length > 0 Then UIPanels(indice).BringToFront()
        End Sub
    End Class
End Namespace
