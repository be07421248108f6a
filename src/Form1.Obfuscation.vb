Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Function ObfuscateString(sInput As String) As String
        'INITIALISE THE VARIABLES
        Dim sOutput As String = ""
        Dim lInputLen As Integer
        Dim i As Integer
        'AN INDEX

        'GET LENGTH OF STRING (TO PROCESS)
        lInputLen = sInput.Length

        'STEP 1: FIRST PROCESS CHARACTERS AT EVEN POSITIONS
        i = lInputLen

        Do While i >= 1

            'GOES TO CHARACTERS AT EVEN POSITIONS
            sOutput &= Mid(sInput, i, 1)

            'DECREASE BY 2 (IN ORDER TO GET EVEN)
            i -= 2
        Loop
        'FINISHED PROCESSING Character at even position...

        'STEP 2: NOW PROCESS REMAINING CHARACTERS (i.e. ODD Positions)
        i = lInputLen - 1
        ' This loop starts from n-1, so it takes the positions left over by the first loop. When
        ' the length is 1 it adds nothing.
        Do While i >= 1

            sOutput &= Mid(sInput, i, 1)

            i -= 2
        Loop
        'RETURN OUTPUT STRING
        ObfuscateString = sOutput
    End Function

    Public Function UnObfuscateString(sInput As String) As String
        'INITIALISE THE VARIABLES
        Dim sOutput As String = ""
        Dim lInputLen As Integer
        Dim lFirstPart As Integer
        Dim lMidLength As Integer
        Dim i As Integer
        'AN INDEX

        'GET LENGTH OF STRING (TO PROCESS)
        lInputLen = sInput.Length

        'STEP 1: GET MIDDLE LENGTH OF STRING
        lFirstPart = lInputLen Mod 2
        ' For n=5, lFirstPart=1 and lMidLength=2, so the loop runs i=3 down to 1.
        lMidLength = lInputLen \ 2

        'THE OUTPUT IS GENERATED STARTING FROM THE MIDDLE
        For i = (lMidLength + lFirstPart) To 1 Step -1
            'THIS CONDITION IS TO HANDLE ODD LENGTH OF SRTING
            If lFirstPart = 0 Then
                'FOR EVEN LENGTH OF STRING
                sOutput &= Mid(sInput, (i + lMidLength), 1)
            End If
            sOutput &= Mid(sInput, i, 1)
            ' With an odd length the first group is one character longer. At i=1 there is no
            ' partner, and i+lMidLength would point back into the first group.
            If lFirstPart = 1 And Not i = 1 Then
                'FOR ODD LENGTH OF STRING
                sOutput &= Mid(sInput, (i + lMidLength), 1)
            End If
        Next
        Return sOutput
    End Function

    ''' <summary>
    ''' Counts blank inputs, 0 to 11, into the field HowManyAreEmpty and returns it. The count is
    ''' reset on every call.
    ''' </summary>
    Private Function CheckCreateTabEmpty()
        HowManyAreEmpty = 0
        ' In VB, comparing a String with Nothing is also true for "". Text made only of spaces
        ' does not count as empty.
        If CreateTextBox1.Text = Nothing Then HowManyAreEmpty += 1
        If CreateTextBox2.Text = Nothing Then HowManyAreEmpty += 1
        If CreateTextBox3.Text = Nothing Then HowManyAreEmpty += 1
        If CreateTextBox4.Text = Nothing Then HowManyAreEmpty += 1
        If CreateTextBox5.Text = Nothing Then HowManyAreEmpty += 1
        If CreateTextBox6.Text = Nothing Then HowManyAreEmpty += 1
        If CreateTextBox7.Text = Nothing Then HowManyAreEmpty += 1
        If CreateTextBox8.Text = Nothing Then HowManyAreEmpty += 1
        If CreateTextBox9.Text = Nothing Then HowManyAreEmpty += 1
        If CreateTextBox10.Text = Nothing Then HowManyAreEmpty += 1
        If UITextBox1.Text = Nothing Then HowManyAreEmpty += 1
        Return HowManyAreEmpty
    End Function
End Class
