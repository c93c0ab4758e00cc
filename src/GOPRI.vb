' Declares a form built around printing: a preview control, twenty print documents, page setup,
' print and font dialogs, a timer and a button, plus integer, string-format and font fields held
' as form state. The constructor follows the Windows Form Designer pattern, calling
' InitializeComponent after the base form is built. Dispose releases the designer's component
' container before handing off to the base form's cleanup.
Imports System.Data.OleDb
Imports System.Math
Imports System.Management
Imports System.Drawing.Printing
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        ' The base Form must be constructed first so InitializeComponent works on a fully set-up
        ' window.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, when disposing is True; on
        ' the finalizer path they are skipped.
        If disposing Then
            ' The container can be Nothing, and this check keeps Dispose from raising a
            ' NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths, so the base form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these fields, and assigning a new
    ''' object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox0001 As System.Windows.Forms.TextBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument4 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument5 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument6 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument7 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument8 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument9 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument10 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument11 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument12 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument13 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument14 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument15 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument16 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument17 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument18 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument19 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument20 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ButtonFA As System.Windows.Forms.Button
    ''' <summary>
    ''' Created along with the form, so this field holds a PageSettings object from the start rather
    ''' than Nothing.
    ''' </summary>
    Dim PPrintSetting As New PageSettings
    ''' <summary>
    ''' Dim fields at class level are Private, and these integers start at zero until code assigns
    ''' them.
    ''' </summary>
    Dim AXXX As Int32
    Dim AYYY As Int32
    Dim BXXX As Int32
    Dim BYYY As Int32
    Dim BPNOM As Int32
    Dim BPNON As Int32
    Dim CXXX As Int32
    Dim CYYY As Int32

    Dim XXTOP As Int32
    Dim YYTOP As Int32
    Dim XXWIDTH As Int32
    Dim YYHEIGHT As Int32
    Dim XXBOTTOM As Int32
    Dim YYBOTTOM As Int32

    Dim PAPERSIZEWIDTH As Int32
    Dim PAPERSIZEHEIGHT As Int32
    ''' <summary>
    ''' All three formats are created with the form, each with default alignment and flags.
    ''' </summary>
    Dim stringFormat01 As New System.Drawing.StringFormat()
    Dim stringFormat02 As New System.Drawing.StringFormat()
    Dim stringFormat03 As New System.Drawing.StringFormat()
    ''' <summary>
    ''' These fonts stay Nothing until code assigns them.
    ''' </summary>
    Dim FONTST As Font
    Dim FONTAP As Font
    Dim FONTMP As Font
    Dim FONTSP As Font
    Dim FONTA As Font
    Dim FONTB As Font
    Dim FONTC As Font
    Dim NYYA As Int32
    Dim NYYB As Int32
    Dim NXXA As Int32
    Dim NXXB As Int32
#End Region

End Class
