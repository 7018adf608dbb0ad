' Stand-in for the DevExpress editors (not served here): the members the forms' designers set,
' on plain Windows Forms controls.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.Utils
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        Numeric
    End Enum
End Namespace

Namespace DevExpress.XtraEditors
    Public Class SimpleButton
        Inherits Button
    End Class

    Public Class LabelControl
        Inherits Label
        Public Sub New()
            AutoSize = True
        End Sub
    End Class

    Public Class AppearanceOptions
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As Utils.HorzAlignment
    End Class

    Public Class Appearance
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

    Public Class MaskProperties
        Public Property EditMask As String
        Public Property MaskType As Mask.MaskType
    End Class

    ''' <summary>
    ''' The editor's settings; EndInit applies the text alignment to the owning editor.
    ''' </summary>
    Public Class EditProperties
        Implements ISupportInitialize
        Private ReadOnly _owner As TextEdit
        Public ReadOnly Property Appearance As New Appearance
        Public ReadOnly Property Mask As New MaskProperties

        Public Sub New(owner As TextEdit)
            _owner = owner
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Not Appearance.Options.UseTextOptions Then Return
            Select Case Appearance.TextOptions.HAlignment
                Case Utils.HorzAlignment.Center : _owner.TextAlign = HorizontalAlignment.Center
                Case Utils.HorzAlignment.Far : _owner.TextAlign = HorizontalAlignment.Right
                Case Else : _owner.TextAlign = HorizontalAlignment.Left
            End Select
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Public ReadOnly Property Properties As EditProperties

        Public Sub New()
            Properties = New EditProperties(Me)
        End Sub

        Public Property EditValue As Object
            Get
                ' EditValue here is always the box's Text as a String; DevExpress TextEdit returns
                ' its edit value object, which need not be a string.
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString)
            End Set
        End Property

        ' A numeric mask lets only digits, a sign and editing keys through.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            ' EditMask is ignored, so a decimal separator is refused here even where a DevExpress
            ' numeric mask such as n2 accepts one.
            If Properties.Mask.MaskType = Mask.MaskType.Numeric AndAlso
               Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "-"c) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub
    End Class
End Namespace
