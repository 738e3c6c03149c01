Option Strict Off
Option Explicit On

Imports System.intptr



Imports Microsoft.VisualBasic

Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.ADF
Imports ESRI.ArcGIS.CartoUI
Imports Microsoft.Win32

Partial Public Class frmColorTool
    Inherits System.Windows.Forms.Form

#Region "methods"


    ''' <summary>
    ''' Shows six rating icons for one colour scheme and class count. The boxes have a fixed order:
    ''' PictureBox1 eye (colour-blind viewers), 2 copy (photocopying), 3 proj (projectors), 4 lcd, 5
    ''' crt, 6 book (printing). Each rating is picked by the _Y, _M or _N variant of that resource.
    ''' Every branch sets the boxes in this order, so keep a new icon in the same box for all
    ''' schemes.
    ''' </summary>
    Private Sub rampchar(ByVal ramp As String, ByVal groups As Integer)


        ' ramp must be the scheme's full display label, including the short name in brackets.
        ' "Red-Yellow-Blue (RdYlBu)" and "Red-Yellow-Blue (Spectral)" share the same prefix and
        ' differ only in that bracketed part, so a shortened label would pick the wrong scheme or
        ' none.
        Select Case ramp
            ' Accent, Pastel1 and Pastel2 are matched on the bracketed short name alone, with no
            ' descriptive words in front, so ramp must be exactly "(Accent)" here. Select Case
            ' compares the whole string, so the text must match exactly to land in this branch,
            ' and every label below works the same way.
            Case "(Accent)"
                ' Accent is rated for 3 to 8 classes. Any other count, such as 2 or 9, goes to
                ' Case Else and blanks the icons.
                Select Case groups
                    ' Counts 3 and 5 share one set of icons. Count 4 has its own branch because it
                    ' differs only in the print icon, so merging 3 to 5 into a range would change
                    ' what 4 shows.
                    Case 3, 5
                        ' For rampchar("(Accent)", 3) or rampchar("(Accent)", 5) the row is eye_M,
                        ' copy_N, proj_Y, lcd_Y, crt_Y, book_M. Accent shows eye_M and copy_N at
                        ' every rated count, so only the other four boxes change from one count to
                        ' the next.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' Count 4 is the only Accent count that shows book_Y. Counts 3, 5, 6, 7 and 8
                    ' all set book_M, which is why 4 cannot join its neighbours in one branch.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' Compared with 3 and 5, the only change at 6 is the LCD box, which moves to
                    ' _M. Projector and CRT still get _Y here and change only in the 7, 8 row
                    ' below.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 7 and 8 are the highest Accent counts. From 6 on, the projector and CRT
                    ' icons move to _M as well.
                    Case 7, 8
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' For Accent the projector box first shows _M at 7 classes, because every
                        ' branch for 3 to 6 sets proj_Y.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' A count outside the scheme's listed range blanks all six boxes, so icons
                    ' from an earlier selection do not stay on screen.
                    Case Else
                        ' Each of the six boxes is set to Nothing one by one, because a box left
                        ' out would keep the image from whatever scheme or count was shown before.
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Blues is the first single-hue scheme in this method. Its label has the form "Light
            ' X-Dark X (Short)", and ramp must match that full text. Like every rated scheme here,
            ' it pairs an inner Select on groups with a Case Else that clears all six boxes.
            Case "Light Blue-Dark Blue (Blues)"

                ' Blues is rated for 3 to 9 classes. Case 5 To 9 includes both ends, so 9 is rated
                ' and 10 is blanked.
                Select Case groups
                    ' At 3 classes Blues shows _Y in every box except the projector, which is
                    ' already _M. BuGn, GnBu, Greens, Greys, Oranges, Purples and YlGn use this
                    ' same row at 3.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 classes the copy icon drops to _N while the eye and projector icons
                    ' stay as they are for 3.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        ' At 4, Blues moves LCD, CRT and print all to _M together. At 5 the same
                        ' three boxes all go to _N, so none of them keeps a middle rating past 4.
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' Every count from 5 to 9 shows the same row, with _N on everything except the
                    ' eye icon.
                    Case 5 To 9
                        ' rampchar("Light Blue-Dark Blue (Blues)", 7) lands here and shows eye_Y
                        ' with _N in the other five boxes. To rate any single count from 5 to 9
                        ' differently, this range would have to be split, because VB runs only the
                        ' first Case that matches.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N

                    ' For Blues this branch catches 10 and above, and also 2, 1, 0 and negative
                    ' counts, because no rated Case covers them.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Brown-Green shows eye_Y and copy_N at every rated count from 3 to 10. Only the
            ' projector, LCD, CRT and print boxes change with the class count.
            Case "Brown-Green (BrBG)"
                ' Brown-Green is rated for 3 to 10 classes, one more than most sequential schemes
                ' in this method.
                Select Case groups
                    ' Listing 3, 4, 5 matches the same counts as Case 3 To 5, the form RdYlBu and
                    ' RdYlGn use. For example, groups 4 gives eye_Y, copy_N and _Y on projector,
                    ' LCD, CRT and print.
                    Case 3, 4, 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 6 classes differs from 3 to 5 only in the projector icon.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' proj_M is the only box that differs from the 3 to 5 row. At 7 the
                        ' projector box goes on to _N.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' From 7 to 10 the CRT icon stays at _M while projector, LCD and print go to
                    ' _N. A count of 11 is blanked.
                    Case 7 To 10
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        ' crt_M keeps the CRT box one step above the other screen boxes for every
                        ' count from 7 to 10. For example, groups 10 gives proj_N, lcd_N and
                        ' crt_M.
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Brown-Green this branch catches 11 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Blue-Green has four rated rows: 3, 4, 5, and a shared row for 6 to 9. The eye box
            ' shows _Y in all of them.
            Case "Blue-Green (BuGn)"
                ' Blue-Green is rated for 3 to 9 classes.
                Select Case groups
                    ' The 3-class row is the same as the Blues row at 3: only the projector box is
                    ' _M.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the copy, projector, LCD and CRT icons all show _M, but print stays _Y.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        ' book_Y at 4 keeps the print box at the top rating even though every
                        ' screen box already shows _M. Print drops to _M at 5.
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the CRT and print icons still show _M. Only from 6 on does every icon
                    ' except the eye go to _N.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        ' At 5, crt_M sits beside proj_N and lcd_N, so the CRT box is the last
                        ' screen box to reach _N, which it does at 6.
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' Counts 6, 7, 8 and 9 all share this row, so 9 still shows icons while 10
                    ' goes to Case Else and clears the boxes.
                    Case 6 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Blue-Green, counts of 10 or more and anything below 3 end up here.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Blue-Purple shows eye_Y at every rated count, and the other boxes step down at
            ' different counts. Copy and projector drop first, then CRT and print, and LCD is the
            ' last screen box to leave _Y.
            Case "Blue-Purple (BuPu)"
                ' Blue-Purple is rated for 3 to 9 classes, with a separate branch for each count
                ' from 3 to 6.
                Select Case groups
                    ' At 3 classes all six icons show _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 only copy and projector change, both to _M. LCD, CRT and print keep the
                    ' _Y they had in the 3-class row.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the LCD icon stays _Y while copy and projector have already dropped to
                    ' _N.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        ' At 5 the CRT and print boxes are _M while LCD is still _Y. Each screen
                        ' box follows its own threshold, so the three screen boxes cannot be set
                        ' from one shared value.
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 6 differs from 7 to 9 only in the print icon (_M here, _N there).
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        ' book_M is what sets 6 apart from 7 to 9. If 6 were folded into Case 7 To
                        ' 9, groups 6 would show book_N.
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' For counts 7, 8 and 9 the row is eye_Y with _N in the other five boxes.
                    Case 7 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Blue-Purple this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Various Dark shows copy_N at every rated count, and LCD, CRT and print stay _Y from
            ' 3 through 8. Only the eye and projector boxes change within the rated range.
            Case "Various Dark (Dark2)"
                ' Various Dark (Dark2) is rated for 3 to 8 classes, so 9 is blanked.
                Select Case groups
                    ' At 3 the copy box is the only one not at _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 4 differs from 3 only in the eye icon. Screens and print stay _Y.
                    Case 4
                        ' rampchar("Various Dark (Dark2)", 4) shows eye_M, copy_N and _Y in the
                        ' other four boxes. Set2 uses this same row at 4.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 5 and 6 add _M on the projector icon to the 4-class row.
                    Case 5, 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' proj_M starts here at 5 and stays through 8. After this point the only
                        ' box that changes is the eye.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 7 and 8 the eye icon goes to _N, while LCD, CRT and print are still _Y.
                    Case 7, 8
                        ' eye_N at 7 and 8 is one step below the eye_M used for 4 to 6.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' For Dark2 this branch handles 9 and above along with any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Green-Blue has four rated rows. Its 4-class row has copy and projector at _M and the
            ' rest at _Y, which is the same row BuPu, Oranges, PuRd and RdPu show at 4.
            Case "Green-Blue (GnBu)"
                ' Green-Blue is rated for 3 to 9 classes.
                Select Case groups
                    ' This matches the Blues row at 3: projector _M, everything else _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the copy box moves from _Y to _M. LCD and CRT keep _Y here and are not
                    ' reduced until 5.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the CRT icon is _Y even though LCD is already _M. This follows the
                    ' rating table, not a monotone rule, so do not make the screen icons match
                    ' each other.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        ' At 5 the LCD box is _M while CRT is still _Y. Both reach _N together at
                        ' 6.
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 6 to 9 share one row, with _N everywhere except the eye icon.
                    Case 6 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Green-Blue, 10 and above, or any count below 3, reaches this branch.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Light Green-Dark Green has three rated rows: one for 3, one for 4, and one shared by
            ' every count from 5 to 9.
            Case "Light Green-Dark Green (Greens)"
                ' Light Green-Dark Green is rated for 3 to 9 classes.
                Select Case groups
                    ' The 3-class row is the same one Blues and Green-Blue use at 3: projector _M,
                    ' the other five _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the print icon is already _N while the LCD and CRT icons show _M.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        ' Greens sets book_N at 4, while Blues sets book_M and Greys sets book_Y
                        ' at the same count. The print icon is therefore chosen per scheme and
                        ' does not follow from a shared rule.
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' 5 to 9 share one row, and the eye icon stays _Y throughout.
                    Case 5 To 9
                        ' For example, groups 9 gives eye_Y with _N in the other five boxes,
                        ' exactly as for 5.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Greens this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Light Grey-Dark Grey has four rated rows: 3, 4, 5, and 6 to 9. Its rows for 5 and
            ' for 6 to 9 match Blue-Green's rows at the same counts.
            Case "Light Grey-Dark Grey (Greys)"
                ' Greys is rated for 3 to 9 classes.
                Select Case groups
                    ' The 3-class row is the shared single-hue row: only the projector box is _M.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the copy icon is _N but print stays _Y. The two paper-based icons do
                    ' not always agree.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        ' At 4, LCD and CRT move to _M and join the projector box, which was
                        ' already _M at 3.
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the CRT and print icons still show _M.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        ' crt_M and book_M at 5 both fall to _N at 6. The other four boxes already
                        ' hold here the values they keep for 6 to 9.
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' Counts 6 through 9 share eye_Y with _N in the other five boxes.
                    Case 6 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Greys this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Light Orange-Dark Orange keeps the LCD and CRT boxes at _Y through 5 classes. Blues,
            ' Greens and Greys already set both to _M at 4.
            Case "Light Orange-Dark Orange (Oranges)"
                ' Light Orange-Dark Orange is rated for 3 to 9 classes.
                Select Case groups
                    ' At 3, Oranges uses the same row as Blues: projector _M, the other five _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 only the copy box changes, to _M, because the projector box was already
                    ' _M at 3.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the LCD and CRT icons stay _Y, while projector and print are already _N
                    ' and copy is _M.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        ' proj_N and book_N arrive at 5 while copy stays _M, so at this count the
                        ' copy box rates above the print box.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' 6 to 9 share one row, with _N everywhere except the eye icon.
                    Case 6 To 9
                        ' For example, groups 6 gives eye_Y with the other five at _N. Counts 7, 8
                        ' and 9 show the same row.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Oranges this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Orange-Red has four rated rows: one shared by 3 and 4, then 5, then one shared by 6
            ' to 9.
            Case "Orange-Red (OrRd)"
                ' Orange-Red is rated for 3 to 9 classes. 3 and 4 both show _Y on all six icons.
                Select Case groups
                    ' rampchar("Orange-Red (OrRd)", 4) shows _Y in all six boxes, the same as for
                    ' 3.
                    Case 3, 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the print icon drops straight to _N while copy and projector only reach
                    ' _M.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        ' LCD and CRT stay _Y at 5 and drop straight to _N at 6, with no _M step
                        ' between.
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' Counts 6, 7, 8 and 9 share eye_Y with _N in every other box.
                    Case 6 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Orange-Red this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Paired sets proj_Y and lcd_Y in every rated row from 3 to 10, so those two boxes
            ' never change within this scheme. The eye box steps Y, M, N, and the CRT and print
            ' boxes step Y, M, across the rows below.
            Case "Blues-Greens-Reds-Oranges (Paired)"
                ' Paired is rated for 3 to 10 classes, one of the few schemes here that goes up to
                ' 10.
                Select Case groups
                    ' 3 and 4 show _N on the copy icon only. The copy icon is _N for every Paired
                    ' count.
                    Case 3, 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 5 to 7 differ from 3 and 4 only in the eye icon (_M).
                    Case 5 To 7
                        ' eye_M from 5 to 7 is the first step down from the 3 and 4 row. For
                        ' example, groups 6 gives eye_M, copy_N and _Y in the other four boxes.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 8 the CRT and print icons move to _M.
                    Case 8
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        ' crt_M and book_M first appear at 8, and the 9 and 10 row keeps both.
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' At 9 and 10 the eye icon goes to _N, but projector and LCD stay _Y up to 10
                    ' classes.
                    Case 9, 10
                        ' eye_N at 9 and 10 is the lowest eye rating. The CRT and print boxes keep
                        ' the _M they reached at 8.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' For Paired this branch covers 11 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Pastel1 never sets _Y on the eye, LCD or print box, and it shows copy_N at every
            ' rated count. The projector and CRT boxes are the only ones that show _Y, and only
            ' for 3 to 5.
            Case "(Pastel1)"
                ' Pastel1 is rated for 3 to 9 classes.
                Select Case groups
                    ' Even at 3 classes the eye, LCD and print icons are _M and copy is _N.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 4 and 5 differ from 3 only in the eye icon, which becomes _N.
                    Case 4, 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' Projector and CRT keep _Y through 5 for Pastel1. Both step to _M at 6.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' At 6 the projector and CRT icons move to _M and print to _N.
                    Case 6
                        ' At 6 every box except projector and CRT has already reached the value it
                        ' keeps for 7 to 9, apart from LCD, which is still _M here.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' From 7 to 9 the CRT icon is the only one still at _M.
                    Case 7 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        ' crt_M from 7 to 9 is the same value the CRT box has at 6. For Pastel1
                        ' the CRT box never reaches _N.
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Pastel1 this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Pastel2 does not look at groups at all, so any class count, 3 or otherwise, leaves
            ' all six boxes empty.
            Case "(Pastel2)"
                ' Pastel2 has no ratings, so its icons are blanked.
                Me.PictureBox1.BackgroundImage = Nothing
                ' These Nothing assignments do the same job as each inner Case Else. Picking
                ' Pastel2 clears the icons left by an earlier selection instead of leaving them on
                ' screen.
                Me.PictureBox2.BackgroundImage = Nothing
                Me.PictureBox3.BackgroundImage = Nothing
                Me.PictureBox4.BackgroundImage = Nothing
                Me.PictureBox5.BackgroundImage = Nothing
                Me.PictureBox6.BackgroundImage = Nothing
            ' Pink-Yellow-Green never sets _Y on any box. Its best row, at 3, has five _M icons
            ' and copy_N, and each later row only moves boxes further down.
            Case "Pink-Yellow-Green (PiYG)"
                ' Pink-Yellow-Green is rated for 3 to 8 classes, so 9 is blanked.
                Select Case groups
                    ' At 3 classes only the copy icon is _N and the other five are _M.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' At 4 the eye and print icons go to _N while projector, LCD and CRT stay _M.
                    Case 4
                        ' For example, groups 4 gives eye_N and book_N, while projector, LCD and
                        ' CRT keep the _M they had at 3.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' At 5 and 6 the CRT icon is the only _M left.
                    Case 5, 6
                        ' For 5 or 6, crt_M is the only value above _N, the same pattern Pastel1
                        ' uses from 7 to 9.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' 7 and 8 show _N on all six icons. This is still a rating, unlike Case Else,
                    ' which shows no icons at all.
                    Case 7, 8
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For PiYG this branch covers 9 and above and any count below 3. So 9 shows
                    ' empty boxes, while 8 shows six _N icons.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Purple-Green shows eye_Y and copy_N at every rated count. The remaining boxes move
            ' through three shared rows: 3 and 4, 5 and 6, and 7 to 10.
            Case "Purple-Green (PRGn)"
                ' Purple-Green is rated for 3 to 10 classes.
                Select Case groups
                    ' 3 and 4 show _Y everywhere except the copy icon.
                    Case 3, 4
                        ' For groups 3 or 4 the row matches RdBu at 3 and 4: copy_N with _Y in the
                        ' other five boxes.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 5 and 6 move projector, LCD and CRT to _M but keep print at _Y.
                    Case 5, 6
                        ' For example, groups 6 gives proj_M, lcd_M, crt_M and book_Y, and the
                        ' print box holds _Y until 7.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 7 to 10 show _N everywhere except the eye icon. 11 is blanked.
                    Case 7 To 10
                        ' Counts 7, 8, 9 and 10 all share this row.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Purple-Green this branch covers 11 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Purple-Blue has five rated rows. Its print box stays _Y through 5, even though every
            ' screen box has reached _N by that count.
            Case "Purple-Blue (PuBu)"
                ' Purple-Blue is rated for 3 to 9 classes.
                Select Case groups
                    ' At 3 all six boxes are _Y. Blues and Purples differ at 3, because their
                    ' projector box is already _M.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the copy icon is _N while print stays _Y.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' Projector, LCD and CRT all move to _M together at 4, and all reach _N
                        ' together at 5.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 every screen icon is _N, yet print is still _Y.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        ' book_Y at 5 sits beside five lower boxes. For example,
                        ' rampchar("Purple-Blue (PuBu)", 5) shows eye_Y and book_Y with _N in the
                        ' four boxes between them.
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 6 differs from 5 only in the print icon, which becomes _M.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 7 to 9 share one row, with _N everywhere except the eye icon.
                    Case 7 To 9
                        ' Counts 7, 8 and 9 share eye_Y with _N in every other box.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Purple-Blue this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Purple-Blue-Green has four rated rows: 3, 4, 5, and 6 to 9. Across them its print
            ' box steps _Y, _M, _M, _N.
            Case "Purple-Blue-Green (PuBuGn)"
                ' Purple-Blue-Green is rated for 3 to 9 classes.
                Select Case groups
                    ' At 3 all six boxes are _Y, as in several other sequential schemes here, such
                    ' as PuBu and PuRd.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the projector icon is already _N while LCD and CRT stay _Y.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        ' copy_M appears only at 4. At 3 the copy box is _Y, and from 5 on it is
                        ' _N.
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' At 5 LCD and CRT drop to _M and copy to _N.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 6 to 9 share one row, with _N everywhere except the eye icon.
                    Case 6 To 9
                        ' For example, groups 8 gives eye_Y with _N in the other five boxes, the
                        ' same as 6, 7 and 9.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Purple-Blue-Green this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Purple-Orange keeps the LCD and CRT boxes at _Y up to 6 classes. Both drop straight
            ' to _N at 7, with no _M step.
            Case "Purple-Orange (PuOr)"
                ' Purple-Orange is rated for 3 to 9 classes. 3 and 4 show _Y on all six icons.
                Select Case groups
                    ' For groups 3 or 4 every box is _Y, including copy. The copy box goes to _N
                    ' at 5 and stays there for the rest of the rated range.
                    Case 3, 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the screen icons stay _Y, while copy goes to _N and print to _M.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        ' book_M at 5 and 6 is the print box's only middle step, between _Y at 3
                        ' and 4 and _N from 7.
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 6 differs from 5 only in the projector icon.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' The projector box changes only here: proj_Y at 5, proj_M at 6, proj_N
                        ' from 7.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 7 to 9 share one row, with _N everywhere except the eye icon.
                    Case 7 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Purple-Orange this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Purple-Red has four rated rows: 3, 4, 5, and 6 to 9. Its LCD, CRT and print boxes
            ' stay _Y from 3 to 5 and go straight to _N at 6.
            Case "Purple-Red (PuRd)"
                ' Purple-Red is rated for 3 to 9 classes.
                Select Case groups
                    ' At 3 all six boxes are _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 copy and projector move to _M, and by 5 both are _N.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 LCD, CRT and print stay _Y while copy and projector are _N.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        ' At 5, PuRd sets the same row as RdPu at 5: copy and projector _N, the
                        ' remaining boxes _Y.
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 6 to 9 share one row, with _N everywhere except the eye icon.
                    Case 6 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Purple-Red this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Light Purple-Dark Purple has three rated rows: 3, 4, and one shared row for 5 to 9.
            Case "Light Purple-Dark Purple (Purples)"
                ' Light Purple-Dark Purple is rated for 3 to 9 classes.
                Select Case groups
                    ' The 3-class row is the same as the Blues row: projector _M, everything else
                    ' _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the LCD and print icons are already _N while CRT stays _M.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        ' For example, groups 4 gives eye_Y, copy_M, proj_M, lcd_N, crt_M and
                        ' book_N.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' From 5 to 9 all six icons show _N, including the eye icon, which the other
                    ' single-hue schemes here keep at _Y.
                    Case 5 To 9
                        ' With eye_N here, rampchar("Light Purple-Dark Purple (Purples)", 5) shows
                        ' six _N icons, while the same count for Blues shows eye_Y.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Purples this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Red-Blue shows eye_Y and copy_N at every rated count. The other boxes reach _N in a
            ' fixed order: projector at 5, LCD and CRT at 6, print at 7.
            Case "Red-Blue (RdBu)"
                ' Red-Blue is rated for 3 to 9 classes.
                Select Case groups
                    ' 3 and 4 show _Y everywhere except the copy icon.
                    Case 3, 4
                        ' For example, groups 4 gives the same row as 3: copy_N with _Y elsewhere.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 only the projector icon has dropped to _N, and LCD, CRT and print stay
                    ' _Y.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        ' book_Y here stays for one more count. The 6-class row keeps print at _Y
                        ' while LCD and CRT fall.
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 6 the LCD and CRT icons follow to _N, but print is still _Y.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 7 to 9 share one row, with _N everywhere except the eye icon.
                    Case 7 To 9
                        ' Counts 7, 8 and 9 share this row, and 10 goes to Case Else.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Red-Blue this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Red-Grey never sets _Y on the copy box, and its CRT box stays _Y through 6 classes
            ' before dropping straight to _N at 7.
            Case "Red-Grey (RdGy)"
                ' Red-Grey is rated for 3 to 9 classes. The eye icon shows _M for every rated
                ' count.
                Select Case groups
                    ' For 3 or 4 the row is eye_M, copy_N and _Y on the other four boxes. Set1 and
                    ' RdYlGn use this same row.
                    Case 3, 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the projector and LCD icons move to _M while CRT and print stay _Y.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' At 5 projector and LCD both move to _M, and at 6 both reach _N.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 6 the CRT icon still shows _Y although projector and LCD are _N.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        ' book_M at 6 sits beside crt_Y. At 7 both boxes go to _N together.
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' From 7 to 9 every icon except the eye shows _N.
                    Case 7 To 9
                        ' For example, groups 9 gives eye_M with _N in the other five boxes.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Red-Grey this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            Case "Red-Purple (RdPu)"
                ' Red-Purple is rated for 3 to 9 classes.
                Select Case groups
                    ' At 3 all six boxes are _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 only copy and projector change, both to _M, matching GnBu and PuRd at
                    ' 4.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 copy and projector reach _N while LCD, CRT and print keep _Y. This is
                    ' the same row as PuRd at 5.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 6 the CRT and print icons are _M.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        ' crt_M and book_M at 6 step down one at a time: CRT reaches _N at 7 and
                        ' print at 8.
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 7 differs from 6 in the CRT icon (_N) and from 8 and 9 only in the print
                    ' icon (_M), so it needs its own branch.
                    Case 7
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' "8 To 9" covers exactly 8 and 9.
                    Case 8 To 9
                        ' For example, groups 8 gives eye_Y with _N in the other five boxes.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Red-Purple this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            Case "Light Red-Dark Red (Reds)"
                ' Light Red-Dark Red is rated for 3 to 9 classes.
                Select Case groups
                    ' At 3 all six boxes are _Y, unlike the single-hue rows such as Blues, where
                    ' the projector box starts at _M.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the projector icon stays _Y while LCD, CRT and print move to _M.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        ' proj_Y at 4 is the last _Y the projector box shows for Reds. It is _M at
                        ' 5 and _N from 6.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' At 5 the projector and CRT icons are _M while LCD is already _N.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' For example, groups 5 gives eye_Y, copy_N, proj_M, lcd_N, crt_M and
                        ' book_M.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 6 to 9 share one row, with _N everywhere except the eye icon.
                    Case 6 To 9
                        ' Counts 6 through 9 share eye_Y with _N in every other box.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Reds this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' RdYlBu shows eye_Y at every rated count. The Spectral branch further down starts its
            ' eye box at _M and reaches _N at 6.
            Case "Red-Yellow-Blue (RdYlBu)"
                ' Red-Yellow-Blue (RdYlBu) is rated for 3 to 10 classes. 3 to 5 share one row with
                ' _N only on the copy icon.
                Select Case groups
                    ' rampchar("Red-Yellow-Blue (RdYlBu)", 5) lands here and shows the same row as
                    ' 3 and 4.
                    Case 3 To 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 6 the projector and print icons stay _Y while LCD and CRT drop to _M.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        ' lcd_M and crt_M at 6 both reach _N at 7, while the projector box jumps
                        ' from _Y straight to _N at the same count.
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 7 differs from 8 to 10 only in the print icon (_M).
                    Case 7
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' Counts 8, 9 and 10 all show eye_Y with _N in the other five boxes, and 11
                    ' goes to Case Else.
                    Case 8 To 10
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For RdYlBu this branch covers 11 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            Case "Red-Yellow-Green (RdYlGn)"
                ' Red-Yellow-Green is rated for 3 to 10 classes. The eye icon is _M at 3 to 5 and
                ' _N from 6 on.
                Select Case groups
                    ' For 3 to 5 the row is eye_M, copy_N and _Y on projector, LCD, CRT and print,
                    ' the same row RdGy uses at 3 and 4.
                    Case 3 To 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 6 the projector and print icons show _M and every other icon shows _N.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' At 6 the projector and print boxes hold _M for one count. Both are _N
                        ' from 7.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 7 to 10 show _N on all six icons, which is different from the blank icons
                    ' shown for 11 or more.
                    Case 7 To 10
                        ' For example, groups 10 shows six _N icons, while 11 goes to Case Else
                        ' and clears them.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For RdYlGn this branch covers 11 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            Case "Dark Variety (Set1)"
                ' Dark Variety (Set1) uses one row for every count from 3 to 9, so the icons do
                ' not change within that range.
                Select Case groups
                    ' For example, groups 3, 5 or 9 all give eye_M, copy_N and _Y in the other
                    ' four boxes. This range would have to be split to rate any one count
                    ' differently.
                    Case 3 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' For Set1 this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            Case "Medium Variety (Set2)"
                ' Medium Variety (Set2) is rated for 3 to 8 classes, so 9 is blanked.
                Select Case groups
                    ' At 3 the row matches Dark2 at 3: copy_N with _Y in the other boxes. Set2
                    ' shows copy_N at every rated count.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 4 differs from 3 only in the eye icon.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 5 adds _M on the LCD icon to the 4-class row.
                    Case 5
                        ' For example, groups 5 gives eye_M, copy_N, proj_Y, lcd_M, crt_Y and
                        ' book_Y.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 6 the CRT and print icons also move to _M, but the projector icon stays
                    ' _Y.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' proj_Y still holds at 6. The projector box moves to _M only in the 7, 8
                        ' row.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' At 7 and 8 the eye and CRT icons are _N while projector, LCD and print are
                    ' _M.
                    Case 7, 8
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' At 7 and 8 the CRT box drops straight from _M to _N, while LCD and print
                        ' stay at _M.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' For Set2 this branch covers 9 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            Case "Light Variety (Set3)"
                ' Light Variety (Set3) is rated for 3 to 10 classes, and every count has its own
                ' branch except 7 and 8.
                Select Case groups
                    ' At 3 the eye icon is _M while the other five are _Y.
                    Case 3
                        ' Set3 never sets eye_Y, even at 3. Its eye box is _M at 3 and 4 and _N
                        ' from 5 onward.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the copy box moves from _Y to _M. It stays _M up to 9 and reaches _N
                    ' only at 10.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' From 5 on the eye icon is _N while projector, LCD, CRT and print can still
                    ' show _Y.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 6 the LCD box moves to _M. The projector box follows in the 7, 8 row.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 7 and 8 the CRT and print boxes are still _Y while projector, LCD and
                    ' copy are _M. At 9, CRT drops only to _M, but LCD and print go to _N.
                    Case 7, 8
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 9 the LCD and print icons are _N while copy, projector and CRT remain _M.
                    Case 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' At 10 the CRT icon is the only _M left.
                    Case 10
                        ' 10 is the top rated count for Set3, and 11 goes to Case Else.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Set3 this branch covers 11 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            Case "Red-Yellow-Blue (Spectral)"
                ' This is the Spectral branch. Its label shares the "Red-Yellow-Blue" prefix with
                ' RdYlBu, and it is rated for 3 to 10 classes.
                Select Case groups
                    ' 3 to 5 show _M on the eye icon and _Y on all others, including copy, unlike
                    ' RdYlBu.
                    Case 3 To 5
                        ' For example, rampchar("Red-Yellow-Blue (Spectral)", 4) gives eye_M and
                        ' copy_Y, while the RdYlBu branch gives eye_Y and copy_N for the same
                        ' count.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_M
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 6 LCD and CRT are _M while every other icon is _N.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        ' At 6 both Spectral and RdYlBu show lcd_M and crt_M, but RdYlBu also
                        ' keeps projector and print at _Y.
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' 7 to 10 show _N on all six icons.
                    Case 7 To 10
                        ' For example, groups 10 shows six _N icons, the same as 7, 8 and 9.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_N
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Spectral this branch covers 11 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            Case "Yellow-Green (YlGn)"
                ' Yellow-Green is rated for 3 to 9 classes.
                Select Case groups
                    ' The projector box is _M at 3, as in the Blues 3-class row.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the CRT icon stays _Y while copy, projector, LCD and print show _M.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        ' crt_Y at 4 and 5 makes CRT the last screen box to leave _Y for this
                        ' scheme. It drops straight to _N at 6.
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' At 5 the CRT icon is still _Y and print is _M, while copy, projector and LCD
                    ' are _N.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 6 to 9 share one row, with _N everywhere except the eye icon.
                    Case 6 To 9
                        ' Counts 6 through 9 share eye_Y with _N in every other box.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For Yellow-Green this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' YlGnBu shows eye_Y at every rated count. Its print box steps _Y, _Y, _Y, _M, _M, _N
            ' across the rows for 3, 4, 5, 6, 7 and 8, and 9.
            Case "Yellow-Green-Blue (YlGnBu)"
                ' Yellow-Green-Blue is rated for 3 to 9 classes, split into six branches.
                Select Case groups
                    ' At 3 all six boxes are _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 only the copy icon moves off _Y, to _M.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the print icon stays _Y while projector, LCD and CRT are _M.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 6 projector and LCD are _N while CRT and print hold _M. CRT follows to _N
                    ' at 7, and print only at 9.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 7 and 8 differ from 9 only in the print icon (_M).
                    Case 7, 8
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 9 is the top rated count for YlGnBu, so 10 goes to Case Else and clears the
                    ' boxes.
                    Case 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For YlGnBu this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Yellow-Orange-Brown has five rated rows, with separate branches for 3, 4, 5 and 6
            ' and a shared row for 7 to 9.
            Case "Yellow-Orange-Brown (YlOrBr)"
                ' Yellow-Orange-Brown is rated for 3 to 9 classes.
                Select Case groups
                    ' At 3 all six boxes are _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the copy and LCD icons are _M while projector, CRT and print stay _Y.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        ' This 4-class row is the same one YlOrRd uses at 4: copy and LCD _M, the
                        ' rest _Y.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 5 the projector icon is still _Y although LCD is already _N.
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_M
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' At 6 the projector icon is the only one at _M apart from the eye icon, which
                    ' stays _Y.
                    Case 6
                        ' proj_M at 6 is a step down from the proj_Y it had at 5. The projector
                        ' box reaches _N at 7.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' 7 to 9 share one row, with _N everywhere except the eye icon.
                    Case 7 To 9
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For YlOrBr this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select

            ' Yellow-Orange-Red is the last label checked. The outer Select has no Case Else, so a
            ' ramp string that matches none of the labels changes no box, and the icons from the
            ' previous call stay on screen.
            Case "Yellow-Orange-Red (YlOrRd)"
                ' Yellow-Orange-Red is rated for 3 to 9 classes.
                Select Case groups
                    ' At 3 all six boxes are _Y.
                    Case 3
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_Y
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_Y
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' At 4 the projector, CRT and print icons stay _Y.
                    Case 4
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_Y
                    ' 5 differs from 4 only in the print icon (_M).
                    Case 5
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_M
                        ' The projector box stays _Y through 5 for YlOrRd, moves to _M at 6 and
                        ' reaches _N at 7.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_Y
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_M
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_Y
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' At 6 the projector and print icons are _M and LCD and CRT are _N.
                    Case 6
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        ' For example, groups 6 gives eye_Y, copy_N, proj_M, lcd_N, crt_N and
                        ' book_M.
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_M
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_M
                    ' 7 to 9 share one row, with _N everywhere except the eye icon.
                    Case 7 To 9
                        ' Counts 7, 8 and 9 share eye_Y with _N in every other box.
                        Me.PictureBox1.BackgroundImage = My.Resources.eye_Y
                        Me.PictureBox2.BackgroundImage = My.Resources.copy_N
                        Me.PictureBox3.BackgroundImage = My.Resources.proj_N
                        Me.PictureBox4.BackgroundImage = My.Resources.lcd_N
                        Me.PictureBox5.BackgroundImage = My.Resources.crt_N
                        Me.PictureBox6.BackgroundImage = My.Resources.book_N
                    ' For YlOrRd this branch covers 10 and above and any count below 3.
                    Case Else
                        Me.PictureBox1.BackgroundImage = Nothing
                        Me.PictureBox2.BackgroundImage = Nothing
                        Me.PictureBox3.BackgroundImage = Nothing
                        Me.PictureBox4.BackgroundImage = Nothing
                        Me.PictureBox5.BackgroundImage = Nothing
                        Me.PictureBox6.BackgroundImage = Nothing
                End Select
        End Select
    End Sub

#End Region

End Class
