''' <summary>
''' Stores a line number and a four-field string row, and shows the row's fields in four labels.
''' </summary>
Public Class uctLineData
    Dim m_strValue(3) As String
    Dim m_intLineNo As Integer

    Public Property [LineNo]() As Integer
        Get
            Return m_intLineNo
        End Get
        Set(ByVal value As Integer)
            m_intLineNo = value
        End Set
    End Property

    Public WriteOnly Property [LineData]() As String()
        Set(ByVal value As String())
            m_strValue = value
            ' A non-numeric first field leaves the labels unchanged, though the row is still
            ' stored.
            If Not IsNumeric(value(0)) Then Exit Property
            ' Pads the code to four digits, so "7" shows as "0007".
            Me.lblCode.Text = Format(CInt(value(0)), "0000")
            Me.lblName.Text = value(1).ToString.Trim
            Me.lblCommand.Text = value(2).ToString.Trim
            Me.lblFileName.Text = value(3).ToString.Trim
        End Set
    End Property

End Class
