' Declares the designer-managed fields of a search user control (query text, datasets, counters,
' loading flags) and disposes its component container along with the base control.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UC_SearchStudent
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base control is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Starts with a short literal text and room for 350 characters before the builder must grow.
    ''' </summary>
    Friend query As System.Text.StringBuilder = New System.Text.StringBuilder("Hellow World", 350)
    Friend FormatoReducido As Boolean 'Columnas de la grilla con formato reducido
    Friend querySEARCH As String
    Friend Nombre As String
    Friend RegInt As Integer
    Friend DS_DatosAlumno As DataSet
    Friend DS_DetalleCurso As DataSet
    Friend DS_Cmb_TipoPago As DataSet

    Friend Fil, Col, NumNuevos, NumAntiguos, NumEncontrados As Integer
    Friend NumFilasGridEX_ANT As Integer
    Friend FormLoading As Boolean
    Friend FormLoadingParent As Boolean = True
    ''' <summary>
    ''' These start as empty strings rather than Nothing, unlike the other string fields.
    ''' </summary>
    Dim CodBELVENOR_Value As String = ""
    Dim Curso_Value As String = ""
    Dim NumSelect As Integer
    ''' <summary>
    ''' Stays Nothing until some code sizes or assigns the array.
    ''' </summary>
    Dim VectorSelect() As String
    Dim DS_Cmb_SelAntiguedad As DataSet
    Dim DS_Cmb_Nivel As DataSet 'Combos 

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
