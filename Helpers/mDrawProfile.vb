Imports Globals

''' <summary>
''' Chooses the drawing class from prof.Id and runs its entry method against the shared bitmap and
''' Graphics.
''' </summary>
Public Module mDrawProfile

    Sub DrawProfile(ByVal prof As GlobalProfile.sProf, ByVal bmA As Bitmap, ByVal FontSz As Integer, ByVal g As Graphics)

        ' A new drawer is created per call and dropped afterwards. Ids that match no case, or the
        ' empty 701 to 703 case, leave the bitmap unchanged.
        Select Case prof.Id

            Case 101 To 105, 131 To 132, 141 To 144, 161 To 164
                'One channels
                Dim cls = New cDrawProf100(bmA, FontSz, g)
                cls.DrawProf100(prof)

            ' Plate Ids 151 to 153 go to the 300 drawer, not the 100 drawer.
            Case 151 To 153 'Plate
                Dim cls = New cDrawProf300(bmA, FontSz, g)
                cls.DrawProf300(prof)

            Case 201, 202, 210, 220, 221
                Dim cls = New cDrawProf200(bmA, FontSz, g)
                cls.DrawProf200(prof)

            Case 301, 302, 303, 310, 320
                Dim cls = New cDrawProf300(bmA, FontSz, g)
                cls.DrawProf300(prof)

            ' DrawProf400 takes no profile and draws from GlobalProfile.Prof, so that global must
            ' already hold this prof.
            Case 401 To 405, 410, 411
                Dim cls = New cDrawProf400(bmA, FontSz, g)
                cls.DrawProf400()

            Case 501 'Plate with normal
                Dim cls = New cDrawProf500(bmA, FontSz, g)
                cls.DrawProf501(prof)

            Case 502 'Tunnelprofile
                Dim cls = New cDrawProf500(bmA, FontSz, g)
                cls.DrawProf502(prof)

            ' Every Id from 601 to 630 reaches DrawProf600, but only 601 to 612 match a shape case
            ' there.
            Case 601 To 630
                Dim cls = New cDrawProf600(bmA, FontSz, g)
                cls.DrawProf600(prof)

            Case 701 To 703

        End Select

    End Sub

End Module
