' Picks per-installation appearance and startup windows for the main form, driven by
' configuration.gStyleBoliches1. setColorParaSistema maps that style id to a background color in
' ColorFondo and falls back to a default color for unknown ids. loadHuella decides which
' fingerprint or attendance window to open at startup. It may stop early when the scale port
' setting is too short, then branches on configuration.gGimnasio and the style id. It places the
' chosen window on a secondary monitor before maximizing it. Neither method returns a value:
' callers see the effects only through ColorFondo and the forms that open.
Imports System.Data.SqlClient
Imports System.Windows
Imports ControlConsumoLib.clsMaquinas
Imports ControlConsumo.clsCalculos
Imports ControlConsumo.ConsumosJornalizacion
Imports ConfigRennelor


Partial Public Class frmMain
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Sets ColorFondo from the configured style id. Only the field is assigned here, so controls
    ''' that already read ColorFondo keep their old color until they read it again.
    ''' </summary>
    Public Sub setColorParaSistema()
        ' Select Case runs only the first Case that matches. If an id appears in more than one
        ' arm, whether as an enum member or as a raw number, only the earlier arm's color is ever
        ' applied.
        Select Case configuration.gStyleBoliches1
            Case configuration.styleBolichesId.CoctelKaminoRedMilk
                    ColorFondo = Color.FromArgb(227,150,116)
            Case configuration.styleBolichesId.HostalGuayaquil
                    ColorFondo = Color.FromArgb(221,55,62)
            Case configuration.styleBolichesId.BlackGym
                    ColorFondo = Color.FromArgb(211,46,53)
            ' Raw numeric ids are compared directly with gStyleBoliches1, next to named enum
            ' members. To give another id the same color, add it to this list rather than adding a
            ' new arm.
            Case 9, 66, 166
                    ColorFondo = Color.FromArgb(207,110,111)
            Case configuration.styleBolichesId.DiaNoche
                    ColorFondo = Color.FromArgb(198,54,54)
            Case 176, 355
                    ColorFondo = Color.FromArgb(197,77,81)
            Case configuration.styleBolichesId.RedMilkBarCoctelesTrabajadores
                    ColorFondo = Color.FromArgb(205,35,42)
            Case configuration.styleBolichesId.SmashBar_Blackhole
                    ColorFondo = Color.FromArgb(229,20,15)
            Case configuration.styleBolichesId.Malecon2000
                    ColorFondo = Color.FromArgb(255,73,15)
            Case configuration.styleBolichesId.WingsPizzaExpress
                    ColorFondo = Color.FromArgb(253,125,25)
            Case configuration.styleBolichesId.KingLemonHouse
                    ColorFondo = Color.FromArgb(218,154,46)
            Case configuration.styleBolichesId.BagnaIceCream
                    ColorFondo = Color.FromArgb(241,142,60)
            Case configuration.styleBolichesId.DosMandiles
                    ColorFondo = Color.FromArgb(255,210,0)
            Case configuration.styleBolichesId.Aldea
                    ColorFondo = Color.FromArgb(243,223,129)
            Case configuration.styleBolichesId.Cafeteria, configuration.styleBolichesId.GullivarPIzza
                    ColorFondo = Color.FromArgb(221,185,123)
            Case configuration.styleBolichesId.CasadeAndy
                    ColorFondo = Color.FromArgb(252,230,66)
            Case 290, 340, 243
                    ColorFondo = Color.FromArgb(255,244,156)
            Case configuration.styleBolichesId.BandejaGourmet, configuration.styleBolichesId.MylkCacao
                    ColorFondo = Color.FromArgb(251,221,167)
            Case configuration.styleBolichesId.MaxiDogs
                    ColorFondo = Color.FromArgb(184,187,134)
            Case configuration.styleBolichesId.JalippoPhilly_Trabajadores, configuration.styleBolichesId.OasisBar
                    ColorFondo = Color.FromArgb(247,231,240)
            Case configuration.styleBolichesId.Bikinis
                    ColorFondo = Color.FromArgb(248,145,88)
            Case configuration.styleBolichesId.TheGodSandwichCristobal
                    ColorFondo = Color.FromArgb(197,152,107)
            Case configuration.styleBolichesId.KangadorCristobal
                    ColorFondo = Color.FromArgb(202,165,115)
            Case configuration.styleBolichesId.FridayGranAlmacen, configuration.styleBolichesId.SangucheriaZinoDeporte, configuration.styleBolichesId.SalinasParadise
                    ColorFondo = Color.FromArgb(249,212,206)
            Case configuration.styleBolichesId.HeladeriaBanCafe
                    ColorFondo = Color.FromArgb(236,239,127)
            Case 349, 370
                    ColorFondo = Color.FromArgb(235,159,100)
            Case configuration.styleBolichesId.Comisariato
                    ColorFondo = Color.FromArgb(243,230,220)
            Case configuration.styleBolichesId.Metropolis
                    ColorFondo = Color.FromArgb(170,132,81)
            ' This long group of ids all share one gray background. To give one of them its own
            ' color, take it out of this list; if it stays here, a later arm for it never runs.
            Case 238, 292, 300, 284, 230, 86, 6, 157, 158, 30, 96, 133, 120, 109, 27, 321, 42, 381, 138, 235, 179, 356, 362, 336, 341, 347, 61, 161, 331, 273, 276
                    ColorFondo = Color.FromArgb(168,168,171)
            Case configuration.styleBolichesId.ElJaguarLesm, configuration.styleBolichesId.Terraza_alexander, ColorFondo = Color.FromArgb(196,191,201)
                Return
            Case configuration.styleBolichesId.TresKatanas
                    ColorFondo = Color.FromArgb(196,196,196)
            Case configuration.styleBolichesId.Kids_Cristobal
                    ColorFondo = Color.FromArgb(251,233,187)
            Case 210
                    ColorFondo = Color.FromArgb(208,153,74)
            Case 212, 218, 222
                    ColorFondo = Color.FromArgb(108,103,103)
            Case configuration.styleBolichesId.CPA_CasaEspañola
                    ColorFondo = Color.FromArgb(160,159,159)
            Case 219
                    ColorFondo = Color.FromArgb(153,147,147)
            Case configuration.styleBolichesId.BiciParque
                    ColorFondo = Color.FromArgb(203,200,200)
            Case configuration.styleBolichesId.Lojanita
                    ColorFondo = Color.FromArgb(132,128,128)
            Case configuration.styleBolichesId.BlackHoleSmashDesguacados
                    ColorFondo = Color.FromArgb(113,113,115)
            Case configuration.styleBolichesId.Maestranza
                    ColorFondo = Color.FromArgb(199,194,185)
            Case configuration.styleBolichesId.Tracto
                    ColorFondo = Color.FromArgb(247,247,247)
            Case configuration.styleBolichesId.ToryjoeCristobalGirasoles
                    ColorFondo = Color.FromArgb(253,250,201)
            Case configuration.styleBolichesId.Capitanes_Trabajadores
                    ColorFondo = Color.FromArgb(255,235,192)
            Case configuration.styleBolichesId.SpadsBulgariaQuito
                    ColorFondo = Color.FromArgb(240,227,195)
            Case configuration.styleBolichesId.ShalalaPadel
                    ColorFondo = Color.FromArgb(255,231,92)
            Case configuration.styleBolichesId.BandejaPadel, configuration.styleBolichesId.DogsAndBurguersBandejaPadel
                    ColorFondo = Color.FromArgb(240,240,216)
            Case configuration.styleBolichesId.FitnessArtefacto
                    ColorFondo = Color.FromArgb(255,206,145)
            Case 10, 26, 525, 45
                    ColorFondo = Color.FromArgb(224,228,235)
            Case configuration.styleBolichesId.TresBuenChiflado
                    ColorFondo = Color.FromArgb(79,179,160)
            Case configuration.styleBolichesId.SmashHouseCristobal
                    ColorFondo = Color.FromArgb(158,131,178)
            Case configuration.styleBolichesId.ToryjoeNorvial
                    ColorFondo = Color.FromArgb(251,231,231)
            Case configuration.styleBolichesId.CafeBarTrabajadores
                    ColorFondo = Color.FromArgb(253,254,255)
            Case configuration.styleBolichesId.TierraDeNadie
                    ColorFondo = Color.FromArgb(106,192,179)
            Case configuration.styleBolichesId.ClubAndino
                    ColorFondo = Color.FromArgb(206,241,252)
            Case configuration.styleBolichesId.AllmanbiPubGourmet
                    ColorFondo = Color.FromArgb(58,142,199)
            Case configuration.styleBolichesId.ElarenalGondolas
                    ColorFondo = Color.FromArgb(229,212,249)
            Case configuration.styleBolichesId.Jabir
                    ColorFondo = Color.FromArgb(248,248,248)
            Case configuration.styleBolichesId.LasPocasVecesDerecho
                    ColorFondo = Color.FromArgb(4,138,150)
            Case configuration.styleBolichesId.ParqueAventuraAdultos
                    ColorFondo = Color.FromArgb(212,239,246)
            Case configuration.styleBolichesId.ClubAndino_Tienda
                    ColorFondo = Color.FromArgb(93,107,82)
            Case configuration.styleBolichesId.KidsShalala
                    ColorFondo = Color.FromArgb(174,211,161)
            Case configuration.styleBolichesId.Corezz
                    ColorFondo = Color.FromArgb(246,242,239)
            Case configuration.styleBolichesId.LibraryMuseoCalita
                    ColorFondo = Color.FromArgb(164,215,232)
            Case configuration.styleBolichesId.Ferreteria
                    ColorFondo =  Color.FromArgb(42, 116, 81)
            ' Any id that no arm above matches gets this default color, so ColorFondo is always
            ' assigned once the Select ends.
            Case Else
                    ColorFondo = Color.FromArgb(196,191,201)
        End Select
    End Sub

    ''' <summary>
    ''' Opens the startup identification window that fits the configured installation. Every
    ''' exception is caught and shown in a message box, so the caller never sees a failure from this
    ''' method.
    ''' </summary>
    Public Sub loadHuella()
        Try
            ' The ids listed here skip the scale port check and always continue. Every other id
            ' must have a configured port setting of at least five characters, or the method
            ' returns without opening any window.
            If (configuration.gStyleBoliches1 = 235 _
                or configuration.gStyleBoliches1 = configuration.styleBolichesId.LaBarraLaLlamita or configuration.gStyleBoliches1 = 85 _
                     or configuration.gStyleBoliches1 = configuration.styleBolichesId.Cafeteria or configuration.gStyleBoliches1 = configuration.styleBolichesId.Hacienda) Or configuration.gStyleBoliches1 = 125 Then

            else
               
            ' For example, an empty setting or "COM3" (four characters) ends the method here,
            ' while "COM10" lets it go on.
            If My.Settings.SettingPuertoBalanza.Length < 5 Then                   
                Return
            End If
                
            End If
            ' The gym flag picks the family of windows: gym installations get one of the
            ' fingerprint gym forms, and all others get the pensioners form or the catering
            ' fingerprint form.
            If configuration.gGimnasio Then
                ' With SalinasParadise in gym mode, this empty branch means no window is opened at
                ' all.
                If configuration.gStyleBoliches1 = configuration.styleBolichesId.SalinasParadise Then
                ElseIf (562 = configuration.gStyleBoliches1) Then
                    Dim _frmHuellaDigitalGym As frmHuellaDigitalGymRabbit
                    _frmHuellaDigitalGym = New frmHuellaDigitalGymRabbit
                    If _frmHuellaDigitalGym Is Nothing Then
                        _frmHuellaDigitalGym = New frmHuellaDigitalGymRabbit
                        _frmHuellaDigitalGym.Show()
                    Else
                        _frmHuellaDigitalGym.Show()
                    End If
                    ' Placement depends only on how many screens there are. With one screen, or
                    ' more than three, the form keeps its default position.
                    Dim screens() As Screen = Screen.AllScreens
                    If screens.Length = 3 Then
                        ' With three screens, the left edge is the full width of the first screen
                        ' plus the working-area width of the second. For example, with 1920 and
                        ' 1920 the form starts at x = 3840. The working area leaves out the
                        ' taskbar but not its width.
                        _frmHuellaDigitalGym.Left = screens(0).Bounds.Width + screens(1).WorkingArea.Width
                        _frmHuellaDigitalGym.Top = 0
                    End If
                    ' With two screens the form starts just past the first screen's width. For
                    ' example, a 1920-wide primary screen puts Left at 1920.
                    If screens.Length = 2 Then
                        _frmHuellaDigitalGym.Left = screens(0).Bounds.Width
                        _frmHuellaDigitalGym.Top = 0
                    End If
                    If 419 = configuration.gStyleBoliches1 Then _frmHuellaDigitalGym.Left = 2000
                    ' The form is maximized after it is positioned, because a maximized form fills
                    ' the screen it is on at that moment. Setting Left and Top first is what sends
                    ' it to the chosen monitor.
                    _frmHuellaDigitalGym.WindowState = FormWindowState.Maximized
                ElseIf -3 = configuration.gStyleBoliches1 or 235 = configuration.gStyleBoliches1 Or 419 = configuration.gStyleBoliches1 Then
                    Dim _frmHuellaDigitalGym As frmHuellaDigitalGymMolinete
                    _frmHuellaDigitalGym = New frmHuellaDigitalGymMolinete
                    If _frmHuellaDigitalGym Is Nothing Then
                        _frmHuellaDigitalGym = New frmHuellaDigitalGymMolinete
                        _frmHuellaDigitalGym.Show()
                    Else
                        _frmHuellaDigitalGym.Show()
                    End If
                    Dim screens() As Screen = Screen.AllScreens
                    If screens.Length = 3 Then
                        _frmHuellaDigitalGym.Left = screens(0).Bounds.Width + screens(1).WorkingArea.Width
                        _frmHuellaDigitalGym.Top = 0
                    End If
                    If screens.Length = 2 Then
                        _frmHuellaDigitalGym.Left = screens(0).Bounds.Width
                        _frmHuellaDigitalGym.Top = 0
                    End If
                    ' For id 419 the left edge is forced to 2000 after the screen-based placement,
                    ' so the screen count has no effect for that id. The form is then maximized on
                    ' whatever screen contains x = 2000.
                    If 419 = configuration.gStyleBoliches1 Then _frmHuellaDigitalGym.Left = 2000
                    _frmHuellaDigitalGym.WindowState = FormWindowState.Maximized

                Else
                    ' Every other gym id gets the standard gym fingerprint form, placed and
                    ' maximized the same way as the other gym forms.
                    Dim _frmHuellaDigitalGym As frmHuellaDigitalGym
                    _frmHuellaDigitalGym = New frmHuellaDigitalGym
                    If _frmHuellaDigitalGym Is Nothing Then

                    Else
                        _frmHuellaDigitalGym.Show()
                    End If
                    Dim screens() As Screen = Screen.AllScreens
                    If screens.Length = 3 Then
                        _frmHuellaDigitalGym.Left = screens(0).Bounds.Width + screens(1).WorkingArea.Width
                        _frmHuellaDigitalGym.Top = 0
                    End If
                    If screens.Length = 2 Then
                        _frmHuellaDigitalGym.Left = screens(0).Bounds.Width
                        _frmHuellaDigitalGym.Top = 0
                    End If
                    _frmHuellaDigitalGym.WindowState = FormWindowState.Maximized
                End If
            
                
            Else
                ' Id 323, outside gym mode, opens the pensioners form instead. It is shown without
                ' any monitor placement or maximizing, so it stays on the primary screen.
                If (configuration.gStyleBoliches1 = 323) Then
                    Dim _frmPensionados = New frmPensionados
                    _frmPensionados.Show()
                Else
                    ' All other non-gym installations get the catering fingerprint form. It uses
                    ' the same two-or-three-screen placement as the gym forms.
                    Dim _frmHuellaDigitalCatering1 As frmHuellaDigitalCatering1
                    _frmHuellaDigitalCatering1 = New frmHuellaDigitalCatering1
                    If _frmHuellaDigitalCatering1 Is Nothing Then
                        _frmHuellaDigitalCatering1 = New frmHuellaDigitalCatering1
                        _frmHuellaDigitalCatering1.Show()
                    Else
                        _frmHuellaDigitalCatering1.Show()
                    End If
                    Dim screens() As Screen = Screen.AllScreens
                    If screens.Length = 3 Then
                        _frmHuellaDigitalCatering1.Left = screens(0).Bounds.Width + screens(1).WorkingArea.Width
                        _frmHuellaDigitalCatering1.Top = 0
                    End If
                    If screens.Length = 2 Then
                        _frmHuellaDigitalCatering1.Left = screens(0).Bounds.Width
                        _frmHuellaDigitalCatering1.Top = 0
                    End If
                    ' Maximizing comes last so the form fills the monitor it was just moved to,
                    ' not the primary screen.
                    _frmHuellaDigitalCatering1.WindowState = FormWindowState.Maximized
                End If
            End If
        Catch Ex As Exception
            ' Only the exception message is shown; the stack trace is dropped. Forms that were
            ' already shown before the failure stay open.
            MsgBox(Ex.Message)
        End Try

    End Sub

End Class
