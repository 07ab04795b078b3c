Imports ComLib.ComFunction
Imports PRJ_DBAccess.CL_POSTDB
Imports PRJ_DBAccess.CL_CHIKU
Imports PRJ_DBAccess.D_JIDO

Imports GrapeCity.ActiveReports
Imports System.Drawing.Printing

Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Export
Imports PRJ_DBAccess.CL_MEISYOU


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_JidoKihon
    Inherits ComControl.ComYorokuFormJ

    ''' <summary>
    ''' Private Const, so its value is built into every use inside this class; changing it changes
    ''' every comparison or assignment that uses it.
    ''' </summary>
    Private Const _NEWID As Integer = -1

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field below is Friend WithEvents, so any Handles clause in this partial class follows
    ''' whatever instance the field holds at the time. Assigning a new control moves those handlers
    ''' to it, and setting the field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents Label70 As System.Windows.Forms.Label
    ''' <summary>
    ''' pnlTennyu1 and chkTennyu are typed by ComControl classes, so the events they can raise come
    ''' from those types. If a field's declared type changes, the new type must still raise every
    ''' event that a Handles clause names for that field.
    ''' </summary>
    Friend WithEvents pnlTennyu1 As ComControl.ComYorokuPanel
    Friend WithEvents chkTennyu As ComControl.ComYorokuCheckBox
    Friend WithEvents ComYorokuPicture15 As ComControl.ComYorokuPicture
    ''' <summary>
    ''' edtTennyuNen, edtTennyuTuki and edtTennyuHi are three separate ComYorokuEdit fields rather
    ''' than one, so any code that needs their combined value has to read and check all three.
    ''' </summary>
    Friend WithEvents edtTennyuNen As ComControl.ComYorokuEdit
    Friend WithEvents edtTennyuTuki As ComControl.ComYorokuEdit
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents edtTennyuHi As ComControl.ComYorokuEdit
    Friend WithEvents Label76 As System.Windows.Forms.Label
    ''' <summary>
    ''' btnPage6 is declared before btnPage5. The order of field declarations sets neither layout
    ''' nor tab order, so these lines can be reordered without changing the form.
    ''' </summary>
    Friend WithEvents btnPage6 As ComControl.ComYorokuButton
    Friend WithEvents btnPage5 As ComControl.ComYorokuButton
    Friend WithEvents pnlInfo5 As ComControl.ComYorokuPanel
    Friend WithEvents pnlTensyutu3 As ComControl.ComYorokuPanel
    Friend WithEvents edtTensyutuRiyu As ComControl.ComYorokuEdit
    Friend WithEvents ComYorokuPicture19 As ComControl.ComYorokuPicture
    Friend WithEvents pnlTensyutu2 As ComControl.ComYorokuPanel
    ''' <summary>
    ''' cmbTensyutuGakunen and cmbTennyuGakunen share the ComYorokuCombobox type but are separate
    ''' fields. A Handles clause on one does not fire for the other unless both are named.
    ''' </summary>
    Friend WithEvents cmbTensyutuGakunen As ComControl.ComYorokuCombobox
    Friend WithEvents edtTensyutuAddress As ComControl.ComYorokuEdit
    Friend WithEvents edtTensyutuGako As ComControl.ComYorokuEdit
    Friend WithEvents ComYorokuPicture20 As ComControl.ComYorokuPicture
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents pnlTensyutu1 As ComControl.ComYorokuPanel
    Friend WithEvents chkTensyutu As ComControl.ComYorokuCheckBox
    Friend WithEvents ComYorokuPicture21 As ComControl.ComYorokuPicture
    ''' <summary>
    ''' edtUkeire and edtTensyutu both sit in pnlTensyutu1 and each have their own three date parts.
    ''' Keep the two sets apart when wiring handlers.
    ''' </summary>
    Friend WithEvents edtUkeireNen As ComControl.ComYorokuEdit
    ''' <summary>
    ''' edtTensyutuNen is declared among the edtUkeire fields. Only the names link each Nen, Tuki
    ''' and Hi edit to its set; their position in this list does not.
    ''' </summary>
    Friend WithEvents edtTensyutuNen As ComControl.ComYorokuEdit
    Friend WithEvents edtUkeireTuki As ComControl.ComYorokuEdit
    Friend WithEvents edtTensyutuTuki As ComControl.ComYorokuEdit
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents edtUkeireHi As ComControl.ComYorokuEdit
    ''' <summary>
    ''' JidoLabel and JidoLabelHeader are used without a namespace, so they must resolve from
    ''' PRJ_JidoInfo or one of the imported namespaces. Moving either type breaks these
    ''' declarations.
    ''' </summary>
    Friend WithEvents JidoLabel1 As JidoLabel
    ''' <summary>
    ''' Label8, and later Label1 and Label2, are plain System.Windows.Forms.Label fields mixed in
    ''' with the JidoLabel ones. Code that picks out controls by the JidoLabel type will pass over
    ''' them.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents JidoLabel6 As JidoLabel
    Friend WithEvents JidoLabel7 As JidoLabel
    Friend WithEvents JidoLabel5 As JidoLabel
    Friend WithEvents JidoLabel2 As JidoLabel
    Friend WithEvents JidoLabel4 As JidoLabel
    Friend WithEvents JidoLabel3 As JidoLabel
    Friend WithEvents JidoLabel9 As JidoLabel
    Friend WithEvents JidoLabel8 As JidoLabel
    ''' <summary>
    ''' JidoLabelHeader1 and JidoLabelHeader2 use a different type from the JidoLabel fields around
    ''' them, so a type test for JidoLabel does not match them unless one type derives from the
    ''' other.
    ''' </summary>
    Friend WithEvents JidoLabelHeader1 As JidoLabelHeader
    Friend WithEvents JidoLabelHeader2 As JidoLabelHeader
    Friend WithEvents JidoLabel14 As JidoLabel
    Friend WithEvents JidoLabel11 As JidoLabel
    Friend WithEvents JidoLabel13 As JidoLabel
    Friend WithEvents JidoLabel12 As JidoLabel
    Friend WithEvents JidoLabel17 As JidoLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents JidoLabel16 As JidoLabel
    ''' <summary>
    ''' The JidoLabelHeader numbers skip from 2 to 4 in this list. Code that builds control names
    ''' from a counter should not assume an unbroken range.
    ''' </summary>
    Friend WithEvents JidoLabelHeader4 As JidoLabelHeader
    Friend WithEvents JidoLabel20 As JidoLabel
    Friend WithEvents JidoLabel19 As JidoLabel
    Friend WithEvents JidoLabel18 As JidoLabel
    Friend WithEvents JidoLabelHeader5 As JidoLabelHeader
    Friend WithEvents JidoLabel23 As JidoLabel
    Friend WithEvents JidoLabel22 As JidoLabel
    Friend WithEvents JidoLabel21 As JidoLabel
    ''' <summary>
    ''' cmbTennyuGakunen is declared here at the end, apart from the other Tennyu controls near the
    ''' top. Search by name rather than by position when you wire or change all the Tennyu fields
    ''' together.
    ''' </summary>
    Friend WithEvents cmbTennyuGakunen As ComControl.ComYorokuCombobox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
