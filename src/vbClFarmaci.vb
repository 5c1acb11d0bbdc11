' Shows each drug from arFarmaciDiabete as a label in a grid and colours it against a value taken
' from the TrackClearance slider. On load the form fills the shared data, builds the labels with
' createLabel, sets their text and then sets the slider to 18. If that assignment changes the
' slider's value it raises ValueChanged, which computes 90 and paints the colours. The labels must
' exist before any ValueChanged runs.
Imports System
Imports System.Drawing
Imports System.Drawing.Font

Public Class vbClFarmaci
    Dim MatrixLbl() As Label
    Dim MyCreatinina As Integer
    Dim numeroElementi As Integer
    Private Sub vbClFarmaci_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call RiempiArrFarmaciDiabete()


        numeroElementi = arFarmaciDiabete.Length
        ReDim MatrixLbl(numeroElementi)
        createLabel(MatrixLbl, 9, 40, 30, 25, 200)

        Dim i As Integer

        Dim myFont As New Font("", 12, FontStyle.Bold)
        Dim MyLabelText As String
        Dim klasseBefore As Integer = -1

        For i = 0 To numeroElementi - 1
            MatrixLbl(i).Font = myFont
            MyLabelText = arFarmaciDiabete(i).Farmaco
            ' Drugs of one class sit next to each other, so comparing with the previous IdClasse
            ' indents each class member after the first; starting klasseBefore at -1 keeps the
            ' first drug unindented.
            If klasseBefore = arFarmaciDiabete(i).IdClasse Then
                MyLabelText = "    " & MyLabelText
            End If
            klasseBefore = arFarmaciDiabete(i).IdClasse

            MatrixLbl(i).Text = MyLabelText
        Next

        TrackClearance.Value = 18

    End Sub
    ''' <summary>
    ''' Fills each column top to bottom before moving right: with 9 per column, label 9 wraps to the
    ''' second column at (230, 40).
    ''' </summary>
    Sub createLabel(ByRef myLbl() As Label, numLabelColumn As Integer, spaceUp As Integer, spaceLeft As Integer, interSpaceUp As Integer, interSpaceLeft As Integer)
        Dim i, Add_Up, Add_Left As Integer
        For i = 0 To myLbl.Length - 1
            If Add_Up > numLabelColumn - 1 Then
                Add_Up = 0
                Add_Left += 1
            End If


            myLbl(i) = New Label

            myLbl(i).AutoSize = True
            myLbl(i).Location = New Point((interSpaceLeft * Add_Left) + spaceLeft, (interSpaceUp * Add_Up) + spaceUp)
            Me.Controls.Add(myLbl(i))
            Add_Up += 1
        Next
    End Sub


    Private Sub TrackClearance_ValueChanged(sender As Object, e As EventArgs) Handles TrackClearance.ValueChanged

        ' Slider 18 gives 90; each label is then recoloured against this value.
        MyCreatinina = TrackClearance.Value * 5
        LbLCre.Text = MyCreatinina

        For i As Integer = 0 To numeroElementi - 1
            If (arFarmaciDiabete(i).ClProibita >= MyCreatinina) Then
                MatrixLbl(i).ForeColor = System.Drawing.Color.Red
            Else
                If (arFarmaciDiabete(i).ClRidotta >= MyCreatinina) Then
                    MatrixLbl(i).ForeColor = System.Drawing.Color.YellowGreen
                Else
                    MatrixLbl(i).ForeColor = System.Drawing.Color.DarkGreen
                End If

            End If
        Next
    End Sub
End Class
