Imports System.Math
Imports System
Imports System.Windows.Forms
Imports System.Web.HttpUtility
Imports System.Data.SqlClient
Imports System.Threading.Thread

Namespace LANVOLOR
Partial Public Class frm_E상점주문지도포함_POS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend makes these fields reachable from any code in the assembly. WithEvents lets event
    ''' handlers bind to them through Handles clauses.
    ''' </summary>
    Friend WithEvents itemCodeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemQuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemRemarkColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemDiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemTotalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemSeqColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemUnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemStockColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents itemMemoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mainGroup As System.Windows.Forms.GroupBox
    Friend WithEvents searchGroup As System.Windows.Forms.GroupBox
    Friend WithEvents paymentGroup As System.Windows.Forms.GroupBox
    Friend WithEvents cashRadio As System.Windows.Forms.RadioButton
    Friend WithEvents discountGroup As System.Windows.Forms.GroupBox
    Friend WithEvents percentRadio As System.Windows.Forms.RadioButton
    Friend WithEvents amountRadio As System.Windows.Forms.RadioButton
    Friend WithEvents takeoutGroup As System.Windows.Forms.GroupBox
    Friend WithEvents dineInRadio As System.Windows.Forms.RadioButton
    Friend WithEvents deliveryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents orderTotalLabel As System.Windows.Forms.Label
    Friend WithEvents paidLabel As System.Windows.Forms.Label
    Friend WithEvents customerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents customerNameLabel As System.Windows.Forms.Label
    Friend WithEvents orderTabPage As System.Windows.Forms.TabPage
    Friend WithEvents bottomPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' The click logic for these buttons lives elsewhere in this partial class. A Handles clause
    ''' naming either field compiles only while the field is declared WithEvents.
    ''' </summary>
    Friend WithEvents bundleCallButton As System.Windows.Forms.Button
    Friend WithEvents hideOverlayButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Assigning a new DataGridView to this field detaches Handles-bound handlers from the old grid
    ''' and attaches them to the new one.
    ''' </summary>
    Friend WithEvents itemGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Unlike the text columns, this column's cells hold check states rather than text.
    ''' </summary>
    Friend WithEvents selectColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents itemExtraColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
