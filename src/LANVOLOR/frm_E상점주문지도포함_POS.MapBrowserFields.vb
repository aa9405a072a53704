' Declares the form's controls as WithEvents fields, so methods of the class can attach to their
' events with Handles clauses. It also declares shared fields whose values are common to every
' instance of the form.
Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Eight text-box columns for a DataGridView; because each is WithEvents, its events can bind
    ''' to handlers by name.
    ''' </summary>
    Friend WithEvents CodeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MemoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarkColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' An embedded WebBrowser control; WithEvents lets its navigation and document events reach
    ''' Handles methods.
    ''' </summary>
    Friend WithEvents MapBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents DragPanel As System.Windows.Forms.Panel
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents PaintPanel As System.Windows.Forms.Panel
    Friend WithEvents SummaryPanel As System.Windows.Forms.Panel
    Friend WithEvents AutoSearchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents RefreshButton As System.Windows.Forms.Button

#Region " 전역변수 "

    ''' <summary>
    ''' Shared and starting empty, so every instance of the form sees one value rather than one per
    ''' window.
    ''' </summary>
    Shared sPolygonXmlStore As String = ""

    ''' <summary>
    ''' Friend Shared, so any code in the assembly can read or replace it; it starts as Nothing, so
    ''' callers must check it before use.
    ''' </summary>
    Friend Shared dbg_동이름비교BF_2020 As cls_동이름비교2020 = Nothing
    ''' <summary>
    ''' A shared DataGridView reference, also Nothing until assigned, held across all instances of
    ''' the form.
    ''' </summary>
    Friend Shared dbg아파트검색_202005 As DataGridView = Nothing

#End Region

End Class
End Namespace
