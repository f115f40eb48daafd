''' <summary>
''' Edits four page margins in a modal dialog. getMargins loads each stored value from a
''' clsCustomProperties object, divides it by MM_TO_MI for display and then blocks on ShowDialog.
''' The Save handler sets isOk only when all four boxes pass validation, and getMargins writes the
''' converted values back only in that case.
''' </summary>
Public Class frmPageSetup

    'Declaraciones de constantes 
    Public Const MARGIN_LEFT As String = "Left"
    Public Const MARGIN_RIGHT As String = "Right"
    Public Const MARGIN_TOP As String = "Top"
    Public Const MARGIN_BOTTOM As String = "Bottom"
    Private Const MM_TO_MI As Double = 3.937

    Private isOk As Boolean = False

    Public Sub getMargins(ByVal objValues As clsCustomProperties)
        'Muestra los valores actuales de los márgenes en el
        'formulario.

        On Error Resume Next

        ' Format with "0" rounds to a whole number, so a stored 100 is shown as 25 (100 / 3.937 =
        ' 25.4). Under On Error Resume Next, a failing line is skipped and its box keeps whatever
        ' text it held.
        txtLeft.Text = Format((objValues.getProperty(MARGIN_LEFT) / MM_TO_MI), "0")
        txtRight.Text = Format(((objValues.getProperty(MARGIN_RIGHT)) / MM_TO_MI), "0")
        txtTop.Text = Format((objValues.getProperty(MARGIN_TOP) / MM_TO_MI), "0")
        txtBottom.Text = Format((objValues.getProperty(MARGIN_BOTTOM) / MM_TO_MI), "0")

        ' isOk is reset before each showing, so closing with Cancel or the window's close box
        ' leaves the properties untouched.
        isOk = False
        Me.ShowDialog()
        If isOk Then
            ' Int truncates after scaling, so a shown 25 is saved as 98 (25 × 3.937 = 98.425), not
            ' the original 100.
            objValues.setProperty(MARGIN_LEFT, Int((Val(txtLeft.Text) * MM_TO_MI)))
            objValues.setProperty(MARGIN_RIGHT, Int(((Val(txtRight.Text)) * MM_TO_MI)))
            objValues.setProperty(MARGIN_TOP, Int((Val(txtTop.Text) * MM_TO_MI)))
            objValues.setProperty(MARGIN_BOTTOM, Int((Val(txtBottom.Text) * MM_TO_MI)))
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim sMesg As String = ""
        Dim sMesgNum As String
        Dim sRet As String = ""

        'aux variable
        sMesgNum = ""

        ' Focus goes to a box only while sMesg is still empty, so the first invalid field gets it.
        sRet = fnValidateNumeric(Me.txtLeft.Text, sMesgNum, "0", MARGIN_LEFT, False, False)
        If sRet <> "" Then
            If sMesg = "" Then
                Me.txtLeft.Focus()
            End If
            sMesg = sMesg & vbNewLine & sRet
        End If

        sRet = fnValidateNumeric(Me.txtRight.Text, sMesgNum, "0", MARGIN_RIGHT, False, False)
        If sRet <> "" Then
            If sMesg = "" Then
                Me.txtRight.Focus()
            End If
            sMesg = sMesg & vbNewLine & sRet
        End If

        sRet = fnValidateNumeric(Me.txtTop.Text, sMesgNum, "0", MARGIN_TOP, False, False)
        If sRet <> "" Then
            If sMesg = "" Then
                Me.txtTop.Focus()
            End If
            sMesg = sMesg & vbNewLine & sRet
        End If

        sRet = fnValidateNumeric(txtBottom.Text, sMesgNum, "0", MARGIN_BOTTOM, False, False)
        If sRet <> "" Then
            If sMesg = "" Then
                Me.txtBottom.Focus()
            End If
            sMesg = sMesg & vbNewLine & sRet
        End If

        ' When any field fails, Close is not called and the dialog stays open for correction.
        If sMesg <> "" Then
            mesgHandler(sMesg, eMesgType.Blocking)
            isOk = False
        Else
            isOk = True
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
