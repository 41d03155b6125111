' Stand-in for the SkinSoft VisualStyler skinning component, which every form's designer creates.
' A skin is a renderer and is not rebuilt here: this component leaves the form as it is, loads no
' style file and checks no licence.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace SkinSoft.VisualStyler.Licensing

    ''' <summary>
    ''' The type of the designer's License property. No licence is read or made.
    ''' </summary>
    Public Class VisualStylerLicense
    End Class

End Namespace

Namespace SkinSoft.VisualStyler

    Public Class VisualStyler
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property HostForm As Form

        Public Property License As Licensing.VisualStylerLicense

        ''' <summary>
        ''' Would apply a style file to the host form; the stand-in changes nothing.
        ''' </summary>
        Public Sub LoadVisualStyle(ByVal source As Object, ByVal styleName As String)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
