' Draws line plots of airfoil coefficient data into a caller-supplied drawing buffer for the
' display form. Plot_VS_Alpha plots one of three coefficient tables against angle of attack, with
' one curve per airfoil, a colour that darkens per curve and its own point marker. It picks its
' target picture box by which of two Form1 menu items is checked. Plot_VS_Airfoil plots a
' caller-supplied value list against the chordwise profile coordinates of the airfoil selected by
' Airfoil. Both map data into a window spanning LeftSide..RightSide and Lower..Upper, join each
' point to the previous screen point, and report runtime errors in a message box.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Public Class frmDisplay
    Inherits System.Windows.Forms.Form

    Sub Plot_VS_Alpha(ByRef drawingBuffer As Object, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer, ByRef DeltaColor As Integer, ByRef Variable As String)
        On Error GoTo PROC_ERR

        Dim x0 As Double, y0 As Double
        Dim I As Integer, J As Integer, K As Integer, L As Integer
        Dim N As Integer, J1 As Integer
        Dim Col1 As Integer, Col2 As Integer, Col3 As Integer
        Dim radius1 As Integer, radius2 As Integer

        ' Holds one airfoil's column of the chosen table. If Variable matches none of the three
        ' names, it keeps the previous airfoil's values, or zeros for the first airfoil.
        Dim YValue(Num_Alpha + 1) As Double

        Dim Line1 As New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 0, 0, 0))
        Dim Circle As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
        LINE1.Width = Parameter_Screen_Thin_Width
        For J = 0 To Num_Airfoil - 1
            For I = 0 To Num_Alpha
                If Variable = "Pitch_Mom_25" Then
                    YValue(I) = Pitch_Mom_25(I, J)
                ElseIf Variable = "Lift_Coef" Then
                    YValue(I) = Lift_Coef(I, J)
                ElseIf Variable = "Drag_Coef" Then
                    YValue(I) = Drag_Coef(I, J)
                End If
            Next I
            ' Each curve darkens by DeltaColor per airfoil index. For example, Red 255 with
            ' DeltaColor 60 gives 255, 195, 135. A channel passed as zero is never assigned and
            ' stays 0. A result below 0 makes FromArgb throw, which lands in PROC_ERR.
            If Red Then Col1 = Red - DeltaColor * J
            If Green Then Col2 = Green - DeltaColor * J
            If Blue Then Col3 = Blue - DeltaColor * J

            line1.Color = System.Drawing.Color.FromArgb(255, Col1, Col2, Col3)
            circle.Color = System.Drawing.Color.FromArgb(255, Col1, Col2, Col3)
            ' Sets marker half-sizes. Airfoil 1 gets a triangle 1.414 times wider than tall.
            ' Airfoil 2 and every later one keep the equal sizes for squares. Airfoil 0 draws
            ' circles and needs neither.
            If J = 1 Then
                radius1 = CInt(1.414 * Circle_Screen_Small / 2#)
                radius2 = CInt(Circle_Screen_Small / 2)
            ElseIf J = 2 Then
                radius1 = CInt(Circle_Screen_Small / 2)
                radius2 = CInt(Circle_Screen_Small / 2)
            End If
            ' Normalises the first point to 0..1 of the window. For example, alpha 5 with LeftSide
            ' 0 and RightSide 10 gives x0 = 0.5, so K = (0.8*0.5+0.1) = 0.5 of the width.
            x0 = ((Alpha(0, J) / Degree) - LeftSide) / (RightSide - LeftSide)
            y0 = (YValue(0) - Lower) / (Upper - Lower)
            If Form1.mnuGraphVsAlpha.Checked Then
                ' The window fills the middle 80% horizontally. Vertically, y0 = 0 lands at 95% of
                ' the height and y0 = 1 at 15% here, or 5% on the other form.
                K = CInt((0.8 * x0 + 0.1) * (Picture1.Width))
                L = CInt((0.95 - 0.8 * y0) * (Picture1.Height))
            ElseIf Form1.mnuAlpha.Checked Then
                K = CInt((0.8 * x0 + 0.1) * (frmAngleOfAttackAdjustment.Picture1.Width))
                L = CInt((0.95 - 0.9 * y0) * (frmAngleOfAttackAdjustment.Picture1.Height))
            Else
                ' With neither menu item checked, K and L keep their previous values.
                MsgBox("More forms")
            End If

            For I = 1 To Num_Alpha
                x0 = ((Alpha(I, J) / Degree) - LeftSide) / (RightSide - LeftSide)
                y0 = (YValue(I) - Lower) / (Upper - Lower)
                If Form1.mnuGraphVsAlpha.Checked Then
                    J1 = CInt((0.8 * x0 + 0.1) * (Picture1.Width))
                    N = CInt((0.95 - 0.8 * y0) * (Picture1.Height))
                ElseIf Form1.mnuAlpha.Checked Then
                    J1 = CInt((0.8 * x0 + 0.1) * (frmAngleOfAttackAdjustment.Picture1.Width))
                    N = CInt((0.95 - 0.9 * y0) * (frmAngleOfAttackAdjustment.Picture1.Height))
                Else
                    MsgBox("More forms")
                End If

                ' A segment is drawn only when both alphas lie in LeftSide..RightSide and both
                ' values lie in Lower..Upper.
                If (YValue(I - 1) <= Upper And YValue(I - 1) >= Lower And YValue(I) <= Upper And YValue(I) >= Lower And (Alpha(I - 1, J) / Degree) >= LeftSide And (Alpha(I - 1, J) / Degree) <= RightSide) And ((Alpha(I, J) / Degree) >= LeftSide And (Alpha(I, J) / Degree) <= RightSide) Then

                    ' Joins the previous screen point (K, L) to the current one (J1, N).
                    drawingBuffer.Graphics.DrawLine(line1, K, L, J1, N)

                    ' Markers go at both ends of every drawn segment, so interior points are
                    ' stamped twice.
                    If (mnuSymbolSelected) Then
                        If J = 0 Then
                            drawingBuffer.Graphics.FillEllipse(Circle, New Rectangle(K - Circle_Screen_Small / 2, L - Circle_Screen_Small / 2, Circle_Screen_Small, Circle_Screen_Small))
                            drawingBuffer.Graphics.FillEllipse(Circle, New Rectangle(J1 - Circle_Screen_Small / 2, N - Circle_Screen_Small / 2, Circle_Screen_Small, Circle_Screen_Small))
                        ElseIf J = 1 Then
                            drawingBuffer.Graphics.DrawLine(line1, K, L - radius2, K + radius1, L + radius2)
                            drawingBuffer.Graphics.DrawLine(line1, K + radius1, L + radius2, K - radius1, L + radius2)
                            drawingBuffer.Graphics.DrawLine(line1, K - radius1, L + radius2, K, L - radius2)

                            drawingBuffer.Graphics.DrawLine(line1, J1, N - radius2, J1 + radius1, N + radius2)
                            drawingBuffer.Graphics.DrawLine(line1, J1 + radius1, N + radius2, J1 - radius1, N + radius2)
                            drawingBuffer.Graphics.DrawLine(line1, J1 - radius1, N + radius2, J1, N - radius2)
                        Else
                            drawingBuffer.Graphics.DrawLine(line1, K - radius1, L - radius2, K + radius1, L - radius2)
                            drawingBuffer.Graphics.DrawLine(line1, K + radius1, L - radius2, K + radius1, L + radius2)
                            drawingBuffer.Graphics.DrawLine(line1, K + radius1, L + radius2, K - radius1, L + radius2)
                            drawingBuffer.Graphics.DrawLine(line1, K - radius1, L + radius2, K - radius1, L - radius2)

                            drawingBuffer.Graphics.DrawLine(line1, J1 - radius1, N - radius2, J1 + radius1, N - radius2)
                            drawingBuffer.Graphics.DrawLine(line1, J1 + radius1, N - radius2, J1 + radius1, N + radius2)
                            drawingBuffer.Graphics.DrawLine(line1, J1 + radius1, N + radius2, J1 - radius1, N + radius2)
                            drawingBuffer.Graphics.DrawLine(line1, J1 - radius1, N + radius2, J1 - radius1, N - radius2)
                        End If
                    End If
                End If
                ' The end point is carried forward even when the segment was skipped, so the next
                ' segment always starts at the previous data point.
                K = J1
                L = N
            Next I
        Next J
        LINE1.Dispose()
        Circle.Dispose()
        Exit Sub
PROC_ERR:
        ' Releases the drawing objects on the error path too, since the normal Dispose calls are
        ' skipped.
        If Not Line1 Is Nothing Then Line1.Dispose()
        If Not Circle Is Nothing Then Circle.Dispose()
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_VS_Alpha subroutine." & Chr(13) & Chr(10) & "Please report all errors to support@company.example")
    End Sub

    ''' <summary>
    ''' Walks profile points 1 to 2*Foil_Data_Count-1 of the current Airfoil, pairing each with the
    ''' same index in Variable. Every value must therefore supply at least that many entries. J is
    ''' not read.
    ''' </summary>
    Private Sub Plot_VS_Airfoil(ByRef drawingBuffer As Object, ByRef J As Integer, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Color_Code As Integer, ByVal ParamArray Variable() As Double)
        On Error GoTo PROC_ERR

        Dim x0 As Double, y0 As Double
        Dim K As Integer, L As Integer, M As Integer, N As Integer
        Dim O As Integer, P As Integer, Q As Integer
        Dim V0 As New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 0, 0, 0))
        V0.Width = Parameter_Screen_Thin_Width
        ' The start point's height uses the magnitude of Variable(1) over the range, without
        ' subtracting Lower.
        x0 = ((Air_Foil_Profile_X(1, Airfoil) / Chord(Airfoil)) - LeftSide) / (RightSide - LeftSide)
        y0 = Math.Abs(Variable(1)) / (Upper - Lower)
        K = CInt((CInt((0.8 * x0 + 0.1) * (Picture1.Width))))
        L = CInt((CInt((0.95 - 0.8 * y0) * (Picture1.Height))))

        For O = 2 To 2 * Foil_Data_Count(Airfoil) - 1
            x0 = ((Air_Foil_Profile_X(O, Airfoil) / Chord(Airfoil)) - LeftSide) / (RightSide - LeftSide)
            ' Where the chordwise coordinate increases from the previous point, the value is
            ' offset by Lower. Where it does not, its magnitude is used unshifted, as for the
            ' start point.
            If Air_Foil_Profile_X(O - 1, Airfoil) / Chord(Airfoil) < Air_Foil_Profile_X(O, Airfoil) / Chord(Airfoil) Then
                y0 = (Variable(O) - Lower) / (Upper - Lower)
            Else
                y0 = Math.Abs(Variable(O)) / (Upper - Lower)
            End If
            ' Red falls and blue rises as Color_Code goes from 0 to 255. A value outside that
            ' range makes FromArgb throw.
            Q = Color_Code
            P = 255 - Color_Code
            M = CInt((CInt((0.8 * x0 + 0.1) * (Picture1.Width))))
            N = CInt((CInt((0.95 - 0.8 * y0) * (Picture1.Height))))
            V0.Color = System.Drawing.Color.FromArgb(255, P, 0, Q)

            ' A segment is drawn only when its end lies below the top 20% of the picture. This
            ' clips points with large values.
            If N > 0.2 * Picture1.Height Then
                drawingBuffer.Graphics.DrawLine(V0, K, L, M, N)
            End If
            ' Carries the end point forward as the next segment's start, whether or not this
            ' segment was drawn.
            K = M
            L = N
        Next O
        V0.Dispose()
        Exit Sub
PROC_ERR:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_VS_Airfoil subroutine." & Chr(13) & Chr(10) & "Please report all errors to support@company.example")
    End Sub

End Class
