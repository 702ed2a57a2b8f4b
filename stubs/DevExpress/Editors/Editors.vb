' Stand-in for DevExpress WinForms (DevExpress.XtraEditors: forms, buttons, text, combo, spin, date and
' time editors), written from the program's calls. Each editor is the WinForms control doing the same work.

Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form
    End Class

    Public Class SimpleButton
        Inherits Button
        Private fSuperTip As SuperToolTip
        Public Property StyleController As Object
        Public Property SuperTip As SuperToolTip
            Get
                Return fSuperTip
            End Get
            Set(value As SuperToolTip)
                fSuperTip = value : SuperToolTip.Attach(Me, value)
            End Set
        End Property
    End Class

    Public Class TextEdit
        Inherits TextBox
        Private fSuperTip As SuperToolTip
        Protected ReadOnly fProperties As RepositoryItemTextEdit
        Public Property StyleController As Object
        Public Sub New()
            fProperties = CreateProperties()
            AddHandler fProperties.Changed, Sub() ApplyProperties()
        End Sub
        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit
        End Function
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return fProperties
            End Get
        End Property
        ''' <summary>
        ''' Of the Properties settings, only PasswordChar reaches the text box here. Any other
        ''' setting changed on Properties has no effect on the control.
        ''' </summary>
        Protected Overridable Sub ApplyProperties()
            PasswordChar = fProperties.PasswordChar
        End Sub
        Public Property SuperTip As SuperToolTip
            Get
                Return fSuperTip
            End Get
            Set(value As SuperToolTip)
                fSuperTip = value : SuperToolTip.Attach(Me, value)
            End Set
        End Property
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Multiline = True : ScrollBars = ScrollBars.Vertical : AcceptsReturn = True
        End Sub
        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(fProperties, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    ' Combo box: Properties.Items are its list; DisableTextEditor lets the user only pick from the list,
    ' while the code may still set any Text.
    Public Class ComboBoxEdit
        Inherits ComboBox
        Private fSuperTip As SuperToolTip
        Public ReadOnly Property Properties As New RepositoryItemComboBox
        Public Property StyleController As Object
        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDown
            AddHandler Properties.Changed, Sub() Sorted = Properties.Sorted
            AddHandler Properties.Items.Changed, AddressOf SyncItems
        End Sub
        ' Mirrors Properties.Items into the list; the text typed or set stays, as the code expects.
        Private Sub SyncItems(sender As Object, e As CollectionChangeEventArgs)
            Dim keep = Text
            If e.Action = CollectionChangeAction.Add Then
                MyBase.Items.Add(e.Element)
            Else
                MyBase.Items.Clear()
                MyBase.Items.AddRange(Properties.Items.ToArray())
            End If
            If Text <> keep Then Text = keep
        End Sub
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                Dim index = If(String.IsNullOrEmpty(value), -1, FindStringExact(value))
                If index >= 0 Then
                    SelectedIndex = index
                Else
                    If SelectedIndex <> -1 Then SelectedIndex = -1
                    MyBase.Text = value
                End If
            End Set
        End Property
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If Properties.TextEditStyle <> TextEditStyles.Standard Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not Properties.IsLoading Then MyBase.OnSelectedIndexChanged(e)
        End Sub
        Public Property SuperTip As SuperToolTip
            Get
                Return fSuperTip
            End Get
            Set(value As SuperToolTip)
                fSuperTip = value : SuperToolTip.Attach(Me, value)
            End Set
        End Property
    End Class

    ' Number box: Value within Properties.MinValue..MaxValue (both 0: no bounds), stepped by Increment.
    Public Class SpinEdit
        Inherits NumericUpDown
        Private fSuperTip As SuperToolTip, fWanted As Decimal
        Public ReadOnly Property Properties As New RepositoryItemSpinEdit
        Public Property StyleController As Object
        Public Sub New()
            AddHandler Properties.Changed, Sub() ApplyProperties()
            ApplyProperties()
        End Sub
        Private Sub ApplyProperties()
            Dim noBounds = Properties.MinValue = 0 AndAlso Properties.MaxValue = 0
            Minimum = If(noBounds, Decimal.MinValue, Properties.MinValue)
            Maximum = If(noBounds, Decimal.MaxValue, Properties.MaxValue)
            Increment = Properties.Increment
            DecimalPlaces = If(Properties.IsFloatValue AndAlso Properties.Increment <> Decimal.Truncate(Properties.Increment), 2, 0)
            Value = fWanted
        End Sub
        Public Shadows Property Value As Decimal
            Get
                Return MyBase.Value
            End Get
            Set(value As Decimal)
                fWanted = value
                MyBase.Value = Math.Min(Math.Max(value, Minimum), Maximum)
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = If(value Is Nothing OrElse Convert.IsDBNull(value), 0D, CDec(value))
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                Dim number As Decimal
                MyBase.Text = value
                If Decimal.TryParse(value, number) AndAlso number <> MyBase.Value Then Me.Value = number
            End Set
        End Property
        Private Sub SpinEdit_ValueChanged(sender As Object, e As EventArgs) Handles MyBase.ValueChanged
            fWanted = MyBase.Value
        End Sub
        ' Mono marks the text as its own until the text box reports a change; a same text reports none, and the mark
        ' would take the user's first keystroke as its own, so that one-keystroke edit was never committed.
        Protected Overrides Sub UpdateEditText()
            MyBase.UpdateEditText() : ChangingText = False
        End Sub
        Public Property SuperTip As SuperToolTip
            Get
                Return fSuperTip
            End Get
            Set(value As SuperToolTip)
                fSuperTip = value : SuperToolTip.Attach(Me, value)
            End Set
        End Property
    End Class

    Public Class DateEdit
        Inherits DateTimePicker
        Public ReadOnly Property Properties As New RepositoryItemDateEdit
        Public Property StyleController As Object
        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub
        ' The date as shown, also before the control has a window (Mono's picker gives "" until then).
        Public Overrides Property Text As String
            Get
                Return Value.ToString("d")
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
        Public Property DateTime As Date
            Get
                Return Value
            End Get
            Set(value As Date)
                Me.Value = value
            End Set
        End Property
        ''' <summary>
        ''' Anything but a Date, null and DBNull included, is ignored here and the old date stays.
        ''' DevExpress's DateEdit takes null as no date and shows an empty box.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                If TypeOf value Is Date Then Me.Value = CDate(value)
            End Set
        End Property
    End Class

    Public Class TimeEdit
        Inherits DateTimePicker
        Private fSuperTip As SuperToolTip
        Public ReadOnly Property Properties As New RepositoryItemTimeEdit
        Public Property StyleController As Object
        Public Sub New()
            Format = DateTimePickerFormat.Time : ShowUpDown = True
        End Sub
        ' The time as shown, also before the control has a window (Mono's picker gives "" until then).
        Public Overrides Property Text As String
            Get
                Return Value.ToString("T")
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
        Public Property Time As Date
            Get
                Return Value
            End Get
            Set(value As Date)
                ' A time alone (CDate("08:15:00") is on 1 January of year 1, before the picker's first day) keeps the date.
                Me.Value = If(value < MinimumDateTime, Me.Value.Date + value.TimeOfDay, value)
            End Set
        End Property
        ''' <summary>
        ''' As with DateEdit, a null or non-Date EditValue leaves the shown time unchanged here.
        ''' DevExpress would clear the editor for null.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                If TypeOf value Is Date Then Me.Value = CDate(value)
            End Set
        End Property
        Public Property SuperTip As SuperToolTip
            Get
                Return fSuperTip
            End Get
            Set(value As SuperToolTip)
                fSuperTip = value : SuperToolTip.Attach(Me, value)
            End Set
        End Property
    End Class

    ' A panel shown under a PopupContainerEdit when its button is pressed; hidden otherwise.
    Public Class PopupContainerControl
        Inherits Panel
        Implements ISupportInitialize
        Public Sub New()
            Visible = False : BorderStyle = BorderStyle.FixedSingle
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' A box showing EditValue with a drop button that opens Properties.PopupControl below it.
    Public Class PopupContainerEdit
        Inherits UserControl
        Private fSuperTip As SuperToolTip, fValue As Object
        Private ReadOnly fBox As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Fill}
        Private ReadOnly fButton As New Button With {.Dock = DockStyle.Right, .Width = 18}
        Private fDropDown As ToolStripDropDown
        Public ReadOnly Property Properties As New RepositoryItemPopupContainerEdit
        Public Property StyleController As Object
        Public Sub New()
            Controls.Add(fBox) : Controls.Add(fButton)
            AddHandler fButton.Click, Sub() ShowPopup()
            AddHandler fButton.Paint, Sub(sender, e) ControlPaint.DrawComboButton(e.Graphics, fButton.ClientRectangle, ButtonState.Normal)
        End Sub
        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            MyBase.SetBoundsCore(x, y, width, fBox.PreferredHeight, specified)
        End Sub
        Public Property EditValue As Object
            Get
                Return fValue
            End Get
            Set(value As Object)
                fValue = value : fBox.Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
        Public Sub ShowPopup()
            Dim popup = Properties.PopupControl
            If popup Is Nothing Then Return
            If fDropDown Is Nothing Then
                popup.Parent?.Controls.Remove(popup)
                popup.Font = Font : popup.Visible = True
                fDropDown = New ToolStripDropDown With {.AutoSize = True}
                fDropDown.Items.Add(New ToolStripControlHost(popup) With {.AutoSize = False, .Size = popup.Size})
            End If
            fDropDown.Show(Me, New Point(0, Height))
        End Sub
        Public Property SuperTip As SuperToolTip
            Get
                Return fSuperTip
            End Get
            Set(value As SuperToolTip)
                fSuperTip = value : SuperToolTip.Attach(fBox, value)
            End Set
        End Property
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then fDropDown?.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
