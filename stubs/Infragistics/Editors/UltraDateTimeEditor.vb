' Stand-in for Infragistics.Win.UltraWinEditors.UltraDateTimeEditor (Infragistics WinForms): a date or
' time picker whose Value is an Object, so that it can be bound to a nullable column: Nothing and
' DBNull show an empty box. MaskInput chooses what is shown ("{LOC}dd/mm/yyyy" a date, "{LOC}hh:mm tt"
' a time).
Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraDateTimeEditor
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly m_Picker As New DateTimePicker()
        Private m_Value As Object
        Private m_strMaskInput As String = ""
        Private m_strDisplayFormat As String = "dd/MM/yyyy"
        Private m_blnSetting As Boolean

        Public Event ValueChanged As EventHandler

        Public Sub New()
            m_Picker.Dock = DockStyle.Fill
            m_Picker.Format = DateTimePickerFormat.Custom
            AddHandler m_Picker.ValueChanged, AddressOf Picker_ValueChanged
            Me.Controls.Add(m_Picker)
            ShowValue()
        End Sub

        ' A date (DateTime), or Nothing / DBNull for none.
        <System.ComponentModel.Bindable(True)>
        Public Property Value As Object
            Get
                Return m_Value
            End Get
            Set(value As Object)
                If value IsNot Nothing AndAlso Not TypeOf value Is DBNull AndAlso Not TypeOf value Is Date Then
                    value = CDate(value)
                End If
                If Object.Equals(value, m_Value) Then Exit Property
                m_Value = value
                ShowValue()
                OnValueChanged(EventArgs.Empty)
            End Set
        End Property

        ' The input mask; "{LOC}" (the local separators) is dropped. In a mask holding a day or a year,
        ' "mm" is the month; otherwise it is the minutes.
        Public Property MaskInput As String
            Get
                Return m_strMaskInput
            End Get
            Set(value As String)
                m_strMaskInput = If(value, "")
                Dim strFormat As String = m_strMaskInput.Replace("{LOC}", "")
                Dim blnDate As Boolean = strFormat.Contains("dd") OrElse strFormat.Contains("yy")
                If blnDate Then strFormat = strFormat.Replace("mm", "MM")
                m_strDisplayFormat = strFormat
                m_Picker.ShowUpDown = Not blnDate
                ShowValue()
            End Set
        End Property

        Protected Overridable Sub OnValueChanged(e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        Private Sub ShowValue()
            m_blnSetting = True
            Try
                If TypeOf m_Value Is Date Then
                    Dim dt As Date = CDate(m_Value)
                    If dt < DateTimePicker.MinimumDateTime Then dt = DateTimePicker.MinimumDateTime
                    If dt > DateTimePicker.MaximumDateTime Then dt = DateTimePicker.MaximumDateTime
                    m_Picker.Value = dt
                    m_Picker.CustomFormat = m_strDisplayFormat
                Else
                    m_Picker.CustomFormat = " "
                End If
            Finally
                m_blnSetting = False
            End Try
        End Sub

        ' A date picked by the user becomes the Value.
        Private Sub Picker_ValueChanged(sender As Object, e As EventArgs)
            If m_blnSetting Then Exit Sub
            Me.Value = m_Picker.Value
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
