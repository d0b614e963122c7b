Partial Public Class frmReceivableCheques
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only a non-empty name replaces the text box contents, so an empty result leaves the current
    ''' client in place.
    ''' </summary>
    Private Sub SearchClient()
        Dim frm As New frmClientsSearch()
        Dim sClientName As String = ""
        Dim dClientCode As Double = 0.0
        dClientCode = frm.StartForm(sClientName)
        If Not String.IsNullOrEmpty(sClientName) Then
            txtClientName.Text = sClientName
        End If
    End Sub

    Private Sub PBCheque_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBCheque.Paint
        If CkBUnderline.Checked Then
            Dim g As Graphics = e.Graphics
            Dim myBrush As SolidBrush = New SolidBrush(Color.FromName(CStr(sFontNameColorReceivable)))
            Dim MyPen As Pen = New Pen(myBrush, 2)
            Dim dH As Integer = 0
            Dim dV As Integer = 0

            ' Negative displacements are ignored, so the lines only ever shift right or down from
            ' their base position.
            If DisplacementH_L > 0 Then
                dH = DisplacementH_L
            End If

            If DisplacementV_L > 0 Then
                dV = DisplacementV_L
            End If
            ' Each line runs from the left edge up to the top edge. With Location (10, 20) and no
            ' displacement, the first goes from (10, 65) to (55, 20).
            g.DrawLine(MyPen, PBCheque.Location.X + dH, PBCheque.Location.Y + 45 + dV, PBCheque.Location.X + 45 + dH, PBCheque.Location.Y + dV)
            g.DrawLine(MyPen, PBCheque.Location.X + dH, PBCheque.Location.Y + 70 + dV, PBCheque.Location.X + 70 + dH, PBCheque.Location.Y + dV)
        End If
    End Sub

    Private Function CalculateHeight(Optional lbl As Label = Nothing) As Single
        If IsNothing(lbl) = True Then
            Dim g As Graphics = Label3.CreateGraphics()
            Dim sz As SizeF = g.MeasureString(Label3.Text, Label3.Font, Label3.Width)
            Dim i As Single = sz.Height + 15
            Return i
        Else
            Dim g As Graphics = lbl.CreateGraphics()
            Dim sz As SizeF = g.MeasureString(lbl.Text, lbl.Font, lbl.Width)
            Dim i As Single = sz.Height + 15
            Return i
        End If
    End Function

    Private Sub addValuetoChecque(ByVal bmp As Bitmap, ByVal sKey As String, ByVal b As Boolean, ByVal fieldName As String)
    End Sub

    Private Sub saverecordTemplate()
    End Sub

End Class
