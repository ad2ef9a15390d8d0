''' <summary>
''' Applies a color scheme to a form's controls, with most colors taken from the current DevExpress
''' skin by translating standard system colors. postavi_boje walks the Controls of sender down to
''' four levels (children, grandchildren, and two levels more) and picks colors by control type.
''' Grids get a new fixed cell style from grid_style and peach alternating rows. Labels, group
''' boxes, buttons, check boxes and radio buttons get control colors, text and combo boxes get
''' window colors, and tab pages get control colors. It then passes sender to
''' MyBackGroundColors.doSet and returns the skin's control background color.
''' </summary>
Module mod_style
    ''' <summary>
    ''' Builds a new style object on each call, so every grid gets its own instance; the selection
    ''' colors are the normal back and fore colors swapped.
    ''' </summary>
    Private Function grid_style() As DataGridViewCellStyle
        Dim n_stil As New DataGridViewCellStyle
        Dim piksel_880_559_231 As Color
        With n_stil
            .BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            .ForeColor = System.Drawing.Color.FromArgb(0, 0, 64)
            .SelectionBackColor = System.Drawing.Color.FromArgb(0, 0, 64)
            .SelectionForeColor = System.Drawing.Color.FromArgb(255, 255, 192)
        End With
        Return n_stil
    End Function
    ''' <summary>
    ''' Under Option Strict Off, sender is late-bound: it only needs a Controls member at run time,
    ''' and each nested control needs HasChildren and Controls as well.
    ''' </summary>
    Public Function postavi_boje(ByVal sender As Object) As Color
        Dim s As DevExpress.Skins.Skin
        ' The skin of the default look and feel; TranslateColor maps each system color to that
        ' skin's own shade.
        s = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
        Dim boja_forecolor As Color
        Dim boja_backcolor As Color
        Dim boja_pozadine_grida As Color
        Dim boja_text_grid As Color
        boja_forecolor = s.TranslateColor(System.Drawing.SystemColors.ControlText)
        boja_backcolor = s.TranslateColor(System.Drawing.SystemColors.Control)
        boja_pozadine_grida = s.TranslateColor(System.Drawing.SystemColors.Window)
        boja_text_grid = s.TranslateColor(System.Drawing.SystemColors.WindowText)
        ' kk is an Object, so property calls such as forecolor are resolved at run time and are
        ' case-insensitive.
        For Each kk In sender.Controls
            If TypeOf kk Is DataGridView Then
                ' The style is assigned first and the font is set on it afterwards, so the grid's
                ' own font is carried into the new style rather than left unset.
                kk.DefaultCellStyle = grid_style()
                kk.DefaultCellStyle.Font = kk.Font
                ' Only the back color of the existing alternating-row style changes; its other
                ' settings stay as they were.
                kk.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
                kk.BackgroundColor = boja_backcolor
            ElseIf TypeOf kk Is Label Or TypeOf kk Is GroupBox _
                    Or TypeOf kk Is Button Or TypeOf kk Is CheckBox _
                    Or TypeOf kk Is RadioButton Then
                kk.forecolor = boja_forecolor
                kk.backcolor = boja_backcolor
            ElseIf TypeOf kk Is TextBox Or TypeOf kk Is ComboBox Then
                kk.forecolor = boja_text_grid
                kk.backcolor = boja_pozadine_grida
            ElseIf TypeOf kk Is TabPage Then
                kk.backcolor = boja_backcolor
                kk.forecolor = boja_forecolor
            End If
            ' The walk is written out by hand to a fixed depth. For Form > TabControl > TabPage >
            ' GroupBox > TextBox, the TextBox is kk4 and is styled, but a control one level deeper
            ' is never reached.
            If kk.HasChildren Then
                For Each kk2 In kk.controls
                    If TypeOf kk2 Is DataGridView Then
                        kk2.DefaultCellStyle = grid_style()
                        kk2.DefaultCellStyle.Font = kk2.Font
                        kk2.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
                        kk2.BackgroundColor = boja_backcolor
                    ElseIf TypeOf kk2 Is Label Or TypeOf kk2 Is GroupBox _
                            Or TypeOf kk2 Is Button Or TypeOf kk2 Is CheckBox _
                            Or TypeOf kk2 Is RadioButton Then
                        kk2.forecolor = boja_forecolor
                        kk2.backcolor = boja_backcolor
                    ElseIf TypeOf kk2 Is TextBox Or TypeOf kk2 Is ComboBox Then
                        kk2.forecolor = boja_text_grid
                        kk2.backcolor = boja_pozadine_grida
                    ElseIf TypeOf kk2 Is TabPage Then
                        kk2.backcolor = boja_backcolor
                        kk2.forecolor = boja_forecolor
                    End If
                    If kk2.HasChildren Then
                        For Each kk3 In kk2.controls
                            If TypeOf kk3 Is DataGridView Then
                                kk3.DefaultCellStyle = grid_style()
                                kk3.DefaultCellStyle.Font = kk3.Font
                                kk3.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
                                kk3.BackgroundColor = boja_backcolor
                            ElseIf TypeOf kk3 Is Label Or TypeOf kk3 Is GroupBox _
                                    Or TypeOf kk3 Is Button Or TypeOf kk3 Is CheckBox _
                                     Or TypeOf kk3 Is RadioButton Then
                                kk3.forecolor = boja_forecolor
                                kk3.backcolor = boja_backcolor
                            ElseIf TypeOf kk3 Is TextBox Or TypeOf kk3 Is ComboBox Then
                                kk3.forecolor = boja_text_grid
                                kk3.backcolor = boja_pozadine_grida
                            ElseIf TypeOf kk3 Is TabPage Then
                                kk3.backcolor = boja_backcolor
                                kk3.forecolor = boja_forecolor
                            End If
                            ' Lowercase haschildren works only because late-bound member lookup
                            ' ignores case.
                            If kk3.haschildren Then
                                For Each kk4 In kk3.controls
                                    If TypeOf kk4 Is DataGridView Then
                                        kk4.DefaultCellStyle = grid_style()
                                        kk4.DefaultCellStyle.Font = kk4.Font
                                        kk4.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
                                        kk4.BackgroundColor = boja_backcolor
                                    ElseIf TypeOf kk4 Is Label Or TypeOf kk4 Is GroupBox _
                                            Or TypeOf kk4 Is Button Or TypeOf kk4 Is CheckBox _
                                             Or TypeOf kk4 Is RadioButton Then
                                        kk4.forecolor = boja_forecolor
                                        kk4.backcolor = boja_backcolor
                                    ElseIf TypeOf kk4 Is TextBox Or TypeOf kk4 Is ComboBox Then
                                        kk4.forecolor = boja_text_grid
                                        kk4.backcolor = boja_pozadine_grida
                                    ElseIf TypeOf kk4 Is TabPage Then
                                        kk4.backcolor = boja_backcolor
                                        kk4.forecolor = boja_forecolor
                                    End If
                                Next kk4
                            End If
                        Next kk3
                    End If
                Next kk2
            End If
        Next kk
        ' Runs after all four levels are colored, so whatever doSet sets on sender is applied
        ' last.
        Dim pozadinske_boje As New MyBackGroundColors
        pozadinske_boje.doSet(sender)
        ' Returns the skin-translated control color, the same color used for grid backgrounds and
        ' label-type controls above.
        Return boja_backcolor
    End Function
End Module
