' Defines the program's main window as a partial Windows Forms class: the constructor and Dispose
' follow the standard designer pattern, and the WithEvents fields hold every control the form
' shows. Fields at the end of the class keep working state that lives as long as the form and is
' shared by all its code.
Imports System.Windows.Forms
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Sub New()
        ' The base Form constructor runs first, so the window's own state exists before
        ' InitializeComponent works on this instance.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose (disposing = True). On the
        ' finalizer path other managed objects may already be collected, so they are left alone.
        If disposing Then
            ' The components container stays Nothing when no container-owned components were
            ' created, so this check prevents a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the Form's own resources are always released
        ' whether or not disposing is True.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls. Assigning a new object
    ''' to one of these fields moves its event wiring to that object.
    ''' </summary>
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' MainMenu and MenuItem are the classic menu API, so File, Open, Tools, SignMap and MenuItem1
    ''' are menu entries, not toolbar or strip items.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents File As System.Windows.Forms.MenuItem
    Friend WithEvents Open As System.Windows.Forms.MenuItem
    Friend WithEvents Tools As System.Windows.Forms.MenuItem
    Friend WithEvents SignMap As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents primarymagic As System.Windows.Forms.Label
    Friend WithEvents secondarymagic As System.Windows.Forms.Label
    Friend WithEvents signature As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ident As System.Windows.Forms.Label
    Friend WithEvents offset As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dependency As System.Windows.Forms.Button
    Friend WithEvents loneid As System.Windows.Forms.Button
    Friend WithEvents tagtypes As System.Windows.Forms.ComboBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents metaname As System.Windows.Forms.TextBox
    Friend WithEvents tagtypes2 As System.Windows.Forms.ComboBox
    Friend WithEvents names As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents metasize As System.Windows.Forms.TextBox
    Friend WithEvents reflex As System.Windows.Forms.Button
    Friend WithEvents it As System.Windows.Forms.Button
    Friend WithEvents swap As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents modelrawsize As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents modelexternal As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog3 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents modelPanel As System.Windows.Forms.Panel
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents pluginpanel As System.Windows.Forms.TabControl
    Friend WithEvents scnrpanel As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents rawdata As System.Windows.Forms.Button
    Friend WithEvents pluginbutton As System.Windows.Forms.Button

#End Region

    ''' <summary>
    ''' Fields declared with New get a fresh instance when the form is constructed, so they are
    ''' never Nothing when the form's code first reads them.
    ''' </summary>
    Dim map As New MapInfo
    Dim my As New Metas
    ''' <summary>
    ''' This array starts as Nothing with no length until an array is assigned to it.
    ''' </summary>
    Dim meta() As Byte
    ''' <summary>
    ''' Fields declared without New keep their type's default value until code assigns them.
    ''' </summary>
    Dim prog As Options
    Dim dep As New DependencyXXX
    Dim ref As New ReflexiveXXX
    Dim lone As New LoneIDXXX
    Dim coll As collData
    Dim AI As AIData
    Dim model As ModelData
    ''' <summary>
    ''' Holds a value of the type nested inside ModelData, kept apart from the model field.
    ''' </summary>
    Dim xyz As ModelData.xyz
    Dim anim As New AnimData
    Dim bitm As New BitmapData
    Dim import As New ImportStorage
    Dim item As New iteminfo
    Dim plug As PluginData
End Class
