' Stand-in for the commercial grid control GrapeCity.Win.MultiRow, which no package registry serves.
' It holds only the types and members that JanbookPrintForm and Template_H9712MK use. The grid is a
' DataGridView: the template's row cells become its columns, headed by the ColumnHeaderSection cell
' above each one (matched by X position), with the cells' widths. Style and layout properties that
' change nothing here are only kept.
Imports System.ComponentModel

Namespace GrapeCity.Win.MultiRow

    Public Enum LineStyle : Thin : End Enum
    Public Enum ResizeMode : None : End Enum
    Public Enum MultiRowSelectionMode : ContainedCells : AllCells : End Enum
    Public Enum MultiRowContentAlignment : TopLeft : MiddleLeft : MiddleCenter : MiddleRight : End Enum
    Public Enum TextEffect : Normal : Flat : End Enum
    Public Enum MultiRowTextImageRelation : ImageBeforeText : End Enum
    Public Enum MultiRowTriState : [True] : [False] : End Enum
    Public Enum ImeSentenceMode : Normal : End Enum
    Public Enum CellButtonVisibility : NotShown : End Enum
    Public Enum HoverDirection : None : End Enum
    Public Enum MultiRowHatchStyle : None : End Enum
    Public Enum GradientStyle : None : ForwardDiagonal : End Enum
    Public Enum GradientDirection : Top : Left : End Enum
    Public Enum MultiRowImageLayout : Stretch : End Enum
    Public Enum LineAdjustment : Center : End Enum
    Public Enum CellNoteLineStyle : DashDot : End Enum
    Public Enum TextAdjustment : Resizing : End Enum
    Public Enum SplitMode : None : End Enum
    Public Enum ViewMode : Page : End Enum
    Public Enum EditMode : EditOnKeystrokeOrShortcutKey : End Enum
    Public Enum SelectionActions : MoveToNextCell : End Enum

    Public Class Line
        ''' <summary>
        ''' The style and colour are ignored in this stub, so borders built from Line draw nothing,
        ''' whereas MultiRow draws them.
        ''' </summary>
        Public Sub New(ByVal style As LineStyle, ByVal color As Color)
        End Sub
    End Class

    Public Class Border
        Public Property Outline As Line
        Public Property Top As Line
        Public Property Bottom As Line
        Public Property Left As Line
        Public Property Right As Line
    End Class

    Public Class GradientEffect
        ''' <summary>
        ''' The arguments are ignored here, whereas MultiRow paints the gradient from them.
        ''' </summary>
        Public Sub New(ByVal colors As Color(), ByVal style As GradientStyle, ByVal direction As GradientDirection)
        End Sub
    End Class

    Public Class CellStyle
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property DisabledForeColor As Color
        Public Property SelectionBackColor As Color
        Public Property SelectionForeColor As Color
        Public Property PatternColor As Color
        Public Property PatternStyle As MultiRowHatchStyle
        Public Property Border As Border
        Public Property Font As Font
        Public Property ImageAlign As MultiRowContentAlignment
        Public Property TextAlign As MultiRowContentAlignment
        Public Property TextAngle As Single
        Public Property TextEffect As TextEffect
        Public Property TextImageRelation As MultiRowTextImageRelation
        Public Property TextIndent As Integer
        Public Property WordWrap As MultiRowTriState
        Public Property Multiline As MultiRowTriState
        Public Property ImeMode As ImeMode
        Public Property ImeSentenceMode As ImeSentenceMode
        Public Property GradientColors As Color()
        Public Property GradientDirection As GradientDirection
        Public Property GradientStyle As GradientStyle
    End Class

    Public Class CellNoteStyle
        Inherits CellStyle
        Public Property BackgroundGradientEffect As GradientEffect
        Public Property BackgroundImageLayout As MultiRowImageLayout
        Public Property BackgroundImageOpacity As Double
        Public Property LineAdjustment As LineAdjustment
        Public Property LineColor As Color
        Public Property LineStyle As CellNoteLineStyle
        Public Property LineWidth As Single
        Public Property Padding As Padding
        Public Property ShowShadow As MultiRowTriState
        Public Property TextAdjustment As TextAdjustment
        Public Property TextVertical As MultiRowTriState
        Public Property TriangleSymbolColor As Color
        Public Property UseCompatibleTextRendering As MultiRowTriState
    End Class

    ''' <summary>A template cell: the row's cells become grid columns, the header cells their titles.</summary>
    Public Class Cell
        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property Style As CellStyle
        Public Property TabIndex As Integer
        Public Property TabStop As Boolean = True
        Public Property Value As Object
        Public Property [ReadOnly] As Boolean
        Public Property Enabled As Boolean = True
        Public Property Selectable As Boolean = True
        Public Property FlatStyle As FlatStyle
        Public Property ResizeMode As ResizeMode
        Public Property SelectionMode As MultiRowSelectionMode
        Public Property HoverDirection As HoverDirection
    End Class
    Public Class TextBoxCell
        Inherits Cell
    End Class
    Public Class NumericUpDownCell
        Inherits Cell
        Public Property ShowSpinButton As CellButtonVisibility
        Public Property ShowSpinButtonInEditState As Boolean
    End Class
    Public Class RowHeaderCell
        Inherits Cell
        Public Property ShowIndicator As Boolean
    End Class
    Public Class ColumnHeaderCell
        Inherits Cell
    End Class

    Public Class Section
        Public Property Name As String
        Public Property Height As Integer
        Public Property Width As Integer
        Public Property Border As Border
        Public ReadOnly Property Cells As New List(Of Cell)
    End Class
    Public Class ColumnHeaderSection
        Inherits Section
    End Class

    Public Class Template
        Inherits Component
        Public Property Height As Integer
        Public Property Width As Integer
        Public ReadOnly Property Row As New Section
        Public ReadOnly Property ColumnHeaders As New List(Of ColumnHeaderSection)
    End Class

    ''' <summary>Keys registered here do the action instead of the grid's own handling.</summary>
    Public Class ShortcutKeyManager
        Friend ReadOnly mdicKeys As New Dictionary(Of Keys, SelectionActions)
        ''' <summary>
        ''' The action is stored but never read: GcMultiRow below treats every registered key as
        ''' Tab, while MultiRow performs the registered action.
        ''' </summary>
        Public Sub Register(ByVal action As SelectionActions, ByVal key As Keys)
            mdicKeys(key) = action
        End Sub
    End Class

    ''' <summary>
    ''' Derives from DataGridView here, whereas the MultiRow grid is its own control, so members
    ''' shared with DataGridView behave as DataGridView's.
    ''' </summary>
    Public Class GcMultiRow
        Inherits DataGridView

        Private mTemplate As Template

        Public Sub New()
            AllowUserToAddRows = False
            RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.CellSelect
        End Sub

        ''' <summary>
        ''' These properties are only stored; setting them changes nothing in this stub's grid.
        ''' </summary>
        Public Property DefaultCellNoteStyle As New CellNoteStyle
        Public Shadows Property AlternatingRowsDefaultCellStyle As New CellStyle
        Public ReadOnly Property ShortcutKeyManager As New ShortcutKeyManager
        Public Property SplitMode As SplitMode
        Public Property ViewMode As ViewMode
        Public Shadows Property EditMode As EditMode

        ''' <summary>Lays the template's row cells out as columns, left to right.</summary>
        Public Property Template As Template
            Get
                Return mTemplate
            End Get
            Set(ByVal value As Template)
                mTemplate = value
                Columns.Clear()
                ' Only the Row section's cells become columns, ordered by X. A header cell titles
                ' each row cell whose X lies in [head X, head X + width): a head at X 0 with width
                ' 100 titles cells at 0 and 99 but not at 100. Heights and styles are dropped,
                ' unlike MultiRow, which draws the template as laid out.
                For Each objCell As Cell In value.Row.Cells.OrderBy(Function(c) c.Location.X)
                    Dim objColumn As New DataGridViewTextBoxColumn With {
                        .Name = objCell.Name, .Width = objCell.Size.Width, .ReadOnly = objCell.ReadOnly OrElse Not objCell.Enabled,
                        .SortMode = DataGridViewColumnSortMode.NotSortable}
                    For Each objSection As ColumnHeaderSection In value.ColumnHeaders
                        For Each objHead As Cell In objSection.Cells
                            If objHead.Location.X <= objCell.Location.X AndAlso objCell.Location.X < objHead.Location.X + objHead.Size.Width Then
                                objColumn.HeaderText = CStr(objHead.Value)
                            End If
                        Next
                    Next
                    Columns.Add(objColumn)
                Next
            End Set
        End Property

        ''' <summary>The cell of the named template cell in the row.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal rowIndex As Integer, ByVal cellName As String) As DataGridViewCell
            Get
                Return Rows(rowIndex).Cells(cellName)
            End Get
        End Property

        Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
            If ShortcutKeyManager.mdicKeys.ContainsKey(e.KeyData) Then
                Return ProcessTabKey(Keys.Tab)
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If ShortcutKeyManager.mdicKeys.ContainsKey(keyData) Then
                Return ProcessTabKey(Keys.Tab)
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function
    End Class

End Namespace
