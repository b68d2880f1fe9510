' Holds dependency controls whose event handlers keep no logic of their own: each one forwards to
' a method on the shared modMain.MainSc object, which does the listing, selection and saving.
Imports H2Sig

Public Class frmDependency
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Code I Have Added "

    ''' <summary>
    ''' Both radio buttons call the same PopulateDependencyList with no argument, so that method
    ''' must read the radio state itself to choose what to list.
    ''' </summary>
    Private Sub radDependencies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radDependencies.Click
        modMain.MainSc.PopulateDependencyList()
    End Sub

    Private Sub radLoneIDs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radLoneIDs.Click
        modMain.MainSc.PopulateDependencyList()
    End Sub

    ''' <summary>
    ''' A plain click only clears MainSc.clickedDepend; changing the selection goes through the
    ''' separate SelectedIndexChanged handler.
    ''' </summary>
    Private Sub cmbSwapTagClass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSwapTagClass.Click
        modMain.MainSc.clickedDepend = False
    End Sub


    Private Sub lstDependancyInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDependancyInfo.Click
        modMain.MainSc.DependencyClick()
    End Sub

    Private Sub cmbSwapTagClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSwapTagClass.SelectedIndexChanged
        modMain.MainSc.SwapTagClassClicked()
    End Sub

    ''' <summary>
    ''' Dependency changes are saved only from this button, not when the list or combo selection
    ''' changes.
    ''' </summary>
    Private Sub butSwapDependency_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSwapDependency.Click
        modMain.MainSc.SaveDependencyChanges()
    End Sub

#End Region

End Class
