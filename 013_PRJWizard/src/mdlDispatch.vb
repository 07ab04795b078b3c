' Runs a wizard as a loop over step numbers 0 to 8, showing one modal form per step and disposing
' it before the next step. OK moves forward one step. Any other non-Cancel result moves back one
' step, and Cancel from any form ends the wizard with False. The start form at step 0 has no
' previous step. Reaching step 9, which only OK on F_Step8 sets, ends the loop with True.
Imports System
Public Module mdlDispatch

    ''' <summary>
    ''' ダイアログのルーティングをおこなう関数
    ''' </summary>
    ''' <param name="intStepNo">現在のステップ</param>
    Public Function Dispatch(ByVal intStepNo As Integer) As Boolean

        ' Step 9 is the finish marker. The caller picks the starting step, so Dispatch(3) opens
        ' F_Step3 first and can still go back to earlier steps.
        Do Until intStepNo = 9

            Select Case intStepNo
                Case 0

                    ' Using disposes each form when its step ends, so every visit to a step builds
                    ' a new form instance; values kept only in a form's instance fields do not
                    ' survive moving back and forth.
                    Using F_Start As New F_Start

                        Select Case F_Start.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Cancel
                                ' Returning inside Using still disposes the form before Dispatch
                                ' exits.
                                Return False
                            Case Else
                                ' Any result other than Cancel, including OK, advances to step 1.
                                intStepNo = 1
                        End Select

                    End Using

                Case 1

                    Using F_Step1 As New F_Step1

                        Select Case F_Step1.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Cancel
                                Return False
                            Case System.Windows.Forms.DialogResult.OK
                                intStepNo = 2
                            ' Any result other than OK or Cancel, such as No or Retry, is treated
                            ' as Back. Closing a modal form with its title-bar close button yields
                            ' Cancel in WinForms, so that ends the wizard instead of going back.
                            Case Else
                                intStepNo = 0
                        End Select

                    End Using

                Case 2

                    Using F_Step2 As New F_Step2

                        Select Case F_Step2.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Cancel
                                Return False
                            Case System.Windows.Forms.DialogResult.OK
                                intStepNo = 3
                            Case Else
                                intStepNo = 1

                        End Select

                    End Using
                Case 3

                    Using F_Step3 As New F_Step3

                        Select Case F_Step3.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Cancel
                                Return False
                            Case System.Windows.Forms.DialogResult.OK
                                intStepNo = 4
                            Case Else
                                intStepNo = 2

                        End Select

                    End Using

                Case 4

                    Using F_Step4 As New F_Step4

                        Select Case F_Step4.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Cancel
                                Return False
                            Case System.Windows.Forms.DialogResult.OK
                                intStepNo = 5
                            Case Else
                                intStepNo = 3

                        End Select

                    End Using

                Case 5

                    Using F_Step5 As New F_Step5

                        Select Case F_Step5.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Cancel
                                Return False
                            Case System.Windows.Forms.DialogResult.OK
                                intStepNo = 6
                            Case Else
                                intStepNo = 4

                        End Select

                    End Using

                Case 6

                    Using F_Step6 As New F_Step6

                        Select Case F_Step6.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Cancel
                                Return False
                            Case System.Windows.Forms.DialogResult.OK
                                intStepNo = 7
                            Case Else
                                intStepNo = 5

                        End Select

                    End Using

                Case 7

                    Using F_Step7 As New F_Step7

                        Select Case F_Step7.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Cancel
                                Return False
                            Case System.Windows.Forms.DialogResult.OK
                                intStepNo = 8
                            Case Else
                                intStepNo = 6

                        End Select

                    End Using

                Case 8

                    Using F_Step8 As New F_Step8

                        Select Case F_Step8.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Cancel
                                Return False
                            Case System.Windows.Forms.DialogResult.OK
                                ' Only this OK sets 9, so the loop test then fails. Example:
                                ' starting at 0 and accepting every form goes 0, 1, 2 and on to 8,
                                ' then 9, then True.
                                intStepNo = 9
                            Case Else
                                intStepNo = 7

                        End Select

                    End Using

            End Select

        Loop

        ' Reached only after F_Step8 was accepted; every Cancel has already left with False.
        Return True

    End Function

End Module
