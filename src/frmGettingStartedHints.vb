''' <summary>
''' Shows a fixed list of numbered getting-started hints in a label and closes when the operator
''' clicks Close. The text is set in the Load handler, so it appears the moment the form opens, and
''' nothing else on the form changes it. The hints cover starting and ending a shift so that the
''' short customer passwords restart from zero, creating a PC session for a customer, changing the
''' client screen's background picture and notice file, and granting temporary access past the
''' client's restrictions.
''' </summary>
Public Class frmGettingStartedHints

    Private Sub frmGettingStartedHints_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The hints are joined into one string, with vbLf & vbLf between items so that each
        ' numbered hint starts after a blank line. The label shows the text exactly as written
        ' here, so any change to the hints is made in this literal.
        Me.lblHints.Text = "1. [At EvdaRex] At the beginning of the shift, go to the main menu and select file then click start a new shift. At the end of the shift you must go there again but this time around click end current shift. This operation combines all your transactions for the shift together so that you can be able to generate a shift sales report. This operation also resets your passwords to start counting from zero each time you start a new shift thus keeping your passwords very small for customers to remember without needing you to print it for them. This allows you to save time and paper because authorisation of a customer simply entails you telling the customer to go and type a small number such as  3 or 11 or 25 etc. " & vbLf & _
                        vbLf & "2. [At EvdaRex] To generate a password for a customer first make sure that the New session radio button on the top left hand side of the main window is selected then click on the box that represents the pc that you wan't to allocate to the customer. Click OK or press enter on the create a new PC Session dialogue box that comes up so that the box turns green and shows you a number password on the bottom line. You must give this password to the customer to go and enter it at the client PC." & vbLf & _
                        vbLf & "3.[At EvlaTra Client] If you wan't to insert a background picture on EvlaTra Client screen shield, simply insert the picture file into the folder C:\Program Files\EvlaTra Client Deluxe and rename the picture file to image. The file type can be .jpg or .bmp or .gif" & vbLf & _
                        vbLf & "4. [At EvlaTra Client] If you wan't to modify the notice and disclaimer at EvlaTra Client go into C:\Program Files\EvlaTra Client Deluxe and right click on the file called disclaimer.rtf and click on open with Wordpad (Please note that you must open disclaimer.rtf with wordpad only and not notepad or microsoft word etc. because this corrupts the rtf file format). Edit and save the docoment, you will notice that the changes will take effect when you do a test login with a customer password. If you wan't to completely remove the notice and disclaimer simply delete the file named C:\Program Files\EvlaTra Client Deluxe\disclaimer.rtf" & vbLf & _
                        vbLf & "5. [At EvlaTra Client] When a customer is logged on and the timer is showing, he/she is  restricted from accessing Control Panel, Display Properties, Registry, My Network Places etc. If you wish to grant temporary access to these windows when the timer is on, you must double click anywhere on the black area of the timer. This action will prompt you for a client override password which is admin (if you did not change it from its default value) before the temporary permission to access the restricted windows can be granted." & vbLf & _
                        vbLf & "6. The rest of the procedure is pretty straight forward. We will leave it for you to figure it out. Feel free to contact us for telephonic assistance on the contact number that is published on our website www.product-support.example"

    End Sub

    ''' <summary>
    ''' Closing the form just dismisses the hints; the form keeps no state to save.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The body is empty, so clicking the hint text does nothing.
    ''' </summary>
    Private Sub lblHints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHints.Click

    End Sub
End Class
