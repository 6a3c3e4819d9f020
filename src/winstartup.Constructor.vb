' Constructs the DevExpress startup form, switching on form skinning before InitializeComponent
' sets up its controls.
#Region "Imports"

Imports System.Windows.Forms
Imports System.Security.Permissions
Imports System.Drawing
Imports LidorSystems.IntegralUI.Lists
Imports DevExpress.XtraBars



#End Region


Partial Public Class winstartup
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Vars & Procs"

    ''' <summary>
    ''' The skinning call stays ahead of InitializeComponent, so the form is skinned as it is built.
    ''' </summary>
    Public Sub New()

        ' Enable skinning in the form
        DevExpress.Skins.SkinManager.EnableFormSkins()
        InitializeComponent()


    End Sub


#End Region

End Class
