Public Class UserPaintProgressBarExample
    Inherits ProgressBar
    ''' <summary>
    ''' UserPaint must be set here; without it the native control draws the bar and OnPaint is not
    ''' used.
    ''' </summary>
    Public Sub New()
        ' Set the ControlStyles flag so 
        ' that we paint the control ourselves. 
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    ' Overrides the OnPaint event handler. 
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Find out the width, height, and adjusted width of 
        ' the progress bar. 
        Dim W As Integer = ClientRectangle.Width
        Dim H As Integer = ClientRectangle.Height
        Dim AdjWidth As Integer

        Dim Margin As Integer = 1
        Dim VertMargin As Integer = 2
        ' Nothing is drawn when the client area is no wider than both margins or no taller than both
        ' vertical margins.
        If W > (2 * Margin) AndAlso (H > (2 * VertMargin)) Then
            ' Calculate the width of the progress bar. 
            Dim m As Double
            m = Maximum
            ' Width follows the client rectangle: W=200, Value=50, Maximum=100 gives 200*0.5-2 = 98.
            AdjWidth = CInt((W * (Value / m)) - (2 * Margin))

            ' Adjust H for the margin. 
            H -= (2 * VertMargin)

            ' Create a brush with the ForeColor. 
            Dim ForeBrush As Brush = New SolidBrush(ForeColor)
            ' Draw the progress bar by painting a rectangle 
            ' within the control's ClientRectangle with the 
            ' provided foreground color. 
            e.Graphics.FillRectangle(ForeBrush, Margin, VertMargin, AdjWidth, H)
            ' Dispose of the brush to prevent a memory leak. 
            ForeBrush.Dispose()
        End If
    End Sub
End Class
