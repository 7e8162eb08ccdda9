Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports GrafS

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Turns the help tooltips on or off. With ActiveOf True it sets up BlockTip and attaches a
    ''' text from mLang to every listed control. With False it only switches BlockTip off and
    ''' applies the display settings, leaving the texts attached for the next time help is turned
    ''' on. Calling it again with True reads every text from mLang afresh and replaces the one
    ''' already on each control, because a ToolTip holds one text per control, so repeated calls
    ''' never pile up texts.
    ''' </summary>
    Public Sub ToolTipHelp(ByVal ActiveOf As Boolean)
        ' bGuar is never changed, so the Select Case below behaves as If ActiveOf = True and has
        ' no branch for False.
        Dim bGuar As Boolean = True

        ' From here on any error is skipped and the next statement runs, so one failing control or
        ' text lookup does not stop the rest from being set, and this procedure never raises to
        ' its caller. An error inside CrearText001, CrearText002 or CrearText003 ends that call at
        ' the failing point, and execution carries on with the statement after the call here. A
        ' failure leaves no message; the affected control keeps its earlier text or has none.
        On Error Resume Next

        ' Active is set on both paths and before the Select Case; when help is turned off it is
        ' the only thing that hides the tips, since the texts are not cleared.
        BlockTip.Active = ActiveOf
        ' Balloon mode has to stay off for OwnerDraw below to take effect, because Windows Forms
        ' does not owner-draw balloon tips.
        BlockTip.IsBalloon = False
        BlockTip.AutomaticDelay = 0
        BlockTip.AutoPopDelay = Short.MaxValue
        BlockTip.UseFading = True
        BlockTip.UseAnimation = True
        ' With OwnerDraw on, BlockTip raises its Draw event and each tip is painted by the handler
        ' of that event rather than by the system, so the look of every text set below depends on
        ' that handler.
        BlockTip.OwnerDraw = True

        'PTI01
        'z10170A =  Guardar
        'T10000K =  CalvaVex Creative Studio – Nuevo
        Select Case ActiveOf
            ' Only the True case exists. Some controls are given the same key: PTI10 and PTLA use
            ' TB1060K, PRUA and PRUB use TB1130K, and PPZO and the form itself use TB1180K, so
            ' changing one of those texts in mLang changes both tips.
            Case bGuar
                ' Every entry has the same form: the mLang text passed through ToolTextCorrect,
                ' then Guardian.TipTextSpace appended. New entries should keep that form so all
                ' tips are handled alike. The mLang member named in the call decides the text; the
                ' codes in the comment lines above an entry are not always that member.
                BlockTip.SetToolTip(PTI01, ToolTextCorrect(mLang.Z10170A) & Guardian.TipTextSpace)
                'PTI02
                'z10180A =  Guardar como
                'T10010K =  CalvaVex Creative Studio – Guarde la imagen con otro nombre
                BlockTip.SetToolTip(PTI02, ToolTextCorrect(mLang.Z10180A) & Guardian.TipTextSpace)
                'PTI03
                'z10150A =  Abrir archivo
                'T10020K =  CalvaVex Creative Studio – Ubicar una imagen en el disco duro
                BlockTip.SetToolTip(PTI03, ToolTextCorrect(mLang.Z10150A) & Guardian.TipTextSpace)
                'PTI04
                'z10160A =  Nuevo archivo
                'T10030K =  CalvaVex Creative Studio – Crear nueva imagen CalvaVex
                BlockTip.SetToolTip(PTI04, ToolTextCorrect(mLang.Z10160A) & Guardian.TipTextSpace)
                'PTI05
                'z10181A =  Imprimir
                'T10040K =  CalvaVex Creative Studio – Enviar opcion de imagen para imprimir
                BlockTip.SetToolTip(PTI05, ToolTextCorrect(mLang.Z10181A) & Guardian.TipTextSpace)
                'PTI06
                'z10184A =  Enviar correo e-mail
                'T10050K =  CalvaVex Creative Studio – Utilice nuestro mensaje para enviar la imagen
                BlockTip.SetToolTip(PTI06, ToolTextCorrect(mLang.Z10184A) & Guardian.TipTextSpace)
                'PTI07
                'z10185A =  Página web ±
                'T10060K =  CalvaVex Creative Studio – Acceda nuestro sitio web para las herramientas informaticas. ±

                BlockTip.SetToolTip(PTI07, ToolTextCorrect(mLang.Z10185A) & Guardian.TipTextSpace)
                'PTI08
                'z10183A =  Donaciones
                'T10070K =  CalvaVex – Quieres donar? Toda ayuda es útil para desarrollar mejores herramientas para todo. Que usted vaya a donar para mi campaña de imágenes y cámara en Indiegogo.
                BlockTip.SetToolTip(PTI08, ToolTextCorrect(mLang.Z10183A) & Guardian.TipTextSpace)
                'PTI09
                'z10182A =  Facebook
                'T10080K =  CalvaVex Creative Imaging Studio – Feliz dia a los tipos asistencia técnica en FaceBook
                BlockTip.SetToolTip(PTI09, ToolTextCorrect(mLang.Z10182A) & Guardian.TipTextSpace)
                'PTI10
                'z10240A =  Utilice esta opción menú cuando se ingresan texto con el estudio CalvaVex.
                'T10090K =  CalvaVex Creative Studio – Introducir texto al lienzo de imagen
                BlockTip.SetToolTip(PTI10, ToolTextCorrect(mLang.TB1060K) & Guardian.TipTextSpace)

                'PTC01
                'z10090A =  Deshacer
                'T10100K =  CalvaVex Creative Studio – El menú Editar: Deshacer
                BlockTip.SetToolTip(PTC01, ToolTextCorrect(mLang.Z10090A) & Guardian.TipTextSpace)
                'PTC02
                'z10100A =  Rehacer
                'T10110K =  CalvaVex Creative Studio – El menú Editar: Rehacer
                BlockTip.SetToolTip(PTC02, ToolTextCorrect(mLang.Z10100A) & Guardian.TipTextSpace)
                'PTC03
                'z10120A =  Copiar
                'T10120K =  CalvaVex Creative Studio – El menú Editar: Copiar
                BlockTip.SetToolTip(PTC03, ToolTextCorrect(mLang.Z10120A) & Guardian.TipTextSpace)
                'PTC04
                'z10130A =  Pegar
                'T10130K =  CalvaVex Creative Studio – El menú Editar: Pegar
                BlockTip.SetToolTip(PTC04, ToolTextCorrect(mLang.Z10130A) & Guardian.TipTextSpace)
                'PTC05
                'z10135A =  Cortar
                'T10140K =  CalvaVex Creative Studio – El menú Editar: Cortar
                BlockTip.SetToolTip(PTC05, ToolTextCorrect(mLang.Z10135A) & Guardian.TipTextSpace)
                'PTC06
                'z10136A =  Copiar a
                'T10141K =  CalvaVex Creative Studio – El menú Editar: Copiar a
                BlockTip.SetToolTip(PTC06, ToolTextCorrect(mLang.Z10136A) & Guardian.TipTextSpace)
                'PTC07
                'z10137A =  Pegar desde
                'T10142K =  CalvaVex Creative Studio – El menú Editar: Pegar desde
                BlockTip.SetToolTip(PTC07, ToolTextCorrect(mLang.Z10137A) & Guardian.TipTextSpace)
                'PTC08
                'Spare function/option
                BlockTip.SetToolTip(PTC08, ToolTextCorrect(mLang.Z10138A) & Guardian.TipTextSpace)

                'PCSQ
                'z10261A =  Redimensionar
                'T10150K =  CalvaVex Creative Studio – Cambiar esta imagen de tamaño
                BlockTip.SetToolTip(PCSQ, ToolTextCorrect(mLang.Z10261A) & Guardian.TipTextSpace)
                'PCM1
                'z10261B =  Remuestrear %
                'T10151K =  CalvaVex Creative Studio – Reconstruir la imagen con los nuevos bloques y las configuraciones de píxeles
                BlockTip.SetToolTip(PCM1, ToolTextCorrect(mLang.TB1160K) & Guardian.TipTextSpace)

                'PRIS
                'z10270A =  Redibujar
                'T10190K =  CalvaVex Creative Studio – El objetivo y girar estudio
                BlockTip.SetToolTip(PRIS, ToolTextCorrect(mLang.TB1140K) & Guardian.TipTextSpace)

                'PRCL
                'z10230A =  Rotar
                'T10200K =  CalvaVex Creative Studio – El menú Rotación
                BlockTip.SetToolTip(PRCL, ToolTextCorrect(mLang.TB1150K) & Guardian.TipTextSpace)

                'PIDRM
                'z10000A =  
                'T10000K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PIDRM, ToolTextCorrect(mLang.TB1000K) & Guardian.TipTextSpace)
                'PSLA
                'z10010A =  
                'T10010K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PSLA, ToolTextCorrect(mLang.TB1010K) & Guardian.TipTextSpace)
                'PSLB
                'z10020A =  
                'T10020K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PSLB, ToolTextCorrect(mLang.TB1020K) & Guardian.TipTextSpace)
                'PSLC
                'z10030A =  
                'T10030K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PSLC, ToolTextCorrect(mLang.TB1030K) & Guardian.TipTextSpace)
                'PSLD
                'z10040A =  
                'T10040K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PSLD, ToolTextCorrect(mLang.TB1040K) & Guardian.TipTextSpace)
                'PSLE
                'z10050A =  
                'T10050K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PSLE, ToolTextCorrect(mLang.TB1050K) & Guardian.TipTextSpace)
                'PTLA
                'z10060A =  
                'T10060K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTLA, ToolTextCorrect(mLang.TB1060K) & Guardian.TipTextSpace)
                'PTLC
                'z10070A =  
                'T10070K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTLC, ToolTextCorrect(mLang.TB1070K) & Guardian.TipTextSpace)
                'PTLD
                'z10080A =  
                'T10080K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTLD, ToolTextCorrect(mLang.TB1080K) & Guardian.TipTextSpace)
                'PTLE
                'z10090A =  
                'T10090K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTLE, ToolTextCorrect(mLang.TB1090K) & Guardian.TipTextSpace)
                'PTLF
                'z10100A =  
                'T10100K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTLF, ToolTextCorrect(mLang.TB1100K) & Guardian.TipTextSpace)
                'PTLG
                'z10100B =  
                'T10101K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTLG, ToolTextCorrect(mLang.TB1101K) & Guardian.TipTextSpace)
                'PTLH
                'z10100C =  
                'T10102K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTLH, ToolTextCorrect(mLang.TB1102K) & Guardian.TipTextSpace)
                'PREF
                'z10110A =  
                'T10120K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PREF, ToolTextCorrect(mLang.TB1120K) & Guardian.TipTextSpace)

                'PRUA
                'z10120A =  
                'T10130K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PRUA, ToolTextCorrect(mLang.TB1130K) & Guardian.TipTextSpace)
                'PRUB
                'z10121A =  
                'T10130K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PRUB, ToolTextCorrect(mLang.TB1130K) & Guardian.TipTextSpace)
                'PTLI
                'z10130A =  
                'T10170K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTLI, ToolTextCorrect(mLang.TB1170K) & Guardian.TipTextSpace)
                'PTCA
                'z10131A =  
                'T10171K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTCA, ToolTextCorrect(mLang.TB1171K) & Guardian.TipTextSpace)

                'PTCP
                'z10135A =  
                'T10175K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PTCP, ToolTextCorrect(mLang.TB1175K) & Guardian.TipTextSpace)
                'PPZO
                'z10140A =  
                'T10180K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(PPZO, ToolTextCorrect(mLang.TB1180K) & Guardian.TipTextSpace)

                'frmMain
                'z00000A =  
                'T10180K =  CalvaVex Creative Studio – Nuevo
                BlockTip.SetToolTip(Me, ToolTextCorrect(mLang.TB1180K) & Guardian.TipTextSpace)

                'PALB1
                'z11100000 =  Anadir lienzo en negro
                'T10000K =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB1, ToolTextCorrect(mLang.T10000K) & Guardian.TipTextSpace)
                'PALB2
                'z11100001 =  Anadir Gris
                'T10001 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB2, ToolTextCorrect(mLang.T10010K) & Guardian.TipTextSpace)
                'PALB3
                'z11100002 =  Anadir Gimp Gris
                'T10002 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB3, ToolTextCorrect(mLang.T10020K) & Guardian.TipTextSpace)
                'PALB4
                'z11100003 =  Anadir blanco
                'T10003 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB4, ToolTextCorrect(mLang.T10030K) & Guardian.TipTextSpace)
                'PALB5
                'z11100004 =  Anadir CYM
                'T10004 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB5, ToolTextCorrect(mLang.T10040K) & Guardian.TipTextSpace)
                'PALB6
                'z11100005 =  Anadir magenta
                'T10005 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB6, ToolTextCorrect(mLang.T10050K) & Guardian.TipTextSpace)
                'PALB7
                'z11100006 =  Anadir amarillo
                'T10006 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB7, ToolTextCorrect(mLang.T10060K) & Guardian.TipTextSpace)
                'PALB8
                'z11100007 =  Añadir azul
                'T10007 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB8, ToolTextCorrect(mLang.T10070K) & Guardian.TipTextSpace)
                'PALB9
                'z11100008 =  Añadir verde
                'T10008 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB9, ToolTextCorrect(mLang.T10080K) & Guardian.TipTextSpace)
                'PALB10
                'z11100009 =  Anadir rojo
                'T10009 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB10, ToolTextCorrect(mLang.T10090K) & Guardian.TipTextSpace)
                'PALB11
                'z11100010 =  Anadir Blanco Suave
                'T10010 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB11, ToolTextCorrect(mLang.T10100K) & Guardian.TipTextSpace)
                'PALB12
                'z11100011 =  Anadir Negro Suave
                'T10011 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB12, ToolTextCorrect(mLang.T10110K) & Guardian.TipTextSpace)
                'PALB13
                'z11100012 =  Añadir un lienzo personalizado
                'T10012 =  CalvaVex Creative Studio – Crear un lienzo nuevo
                BlockTip.SetToolTip(PALB13, ToolTextCorrect(mLang.T10120K) & Guardian.TipTextSpace)
                'CHLC
                'z10164A =  Desplácese para visualizar
                'T10091K =  CalvaVex Creative Studio – Haga clic para seleccionar
                BlockTip.SetToolTip(CHLC, ToolTextCorrect(mLang.T10130K) & Guardian.TipTextSpace)
                'CVIS
                'z10011B =  Capa visible
                'T10011K =  CalvaVex Creative Studio – Haga clic en el interruptor de conmutación visible a la derecha.
                BlockTip.SetToolTip(CVIS, ToolTextCorrect(mLang.T10140K) & Guardian.TipTextSpace)

                'CHVP
                'z10011B =  Capa visible
                'T10011K =  CalvaVex Creative Studio – Haga clic en el interruptor de conmutación visible a la derecha.
                BlockTip.SetToolTip(CHVP, ToolTextCorrect(mLang.T10141K) & Guardian.TipTextSpace)

                'z10012A =  anclar capa
                'T10012K =  CalvaVex Creative Studio – Haga clic en el interruptor para cerrar la capa de conversión a la derecha.
                BlockTip.SetToolTip(Label16, ToolTextCorrect(mLang.T10150K) & Guardian.TipTextSpace)

                'CHSC
                'z10012D =  Capa de Bloqueo
                'T10012K =  CalvaVex Creative Studio – Haga clic en el interruptor para cerrar la capa de conversión a la derecha.
                BlockTip.SetToolTip(Label15, ToolTextCorrect(mLang.T10160K) & Guardian.TipTextSpace)

                'UOSC ->
                'z10014F
                'tooltips Capa Transparencia parameter
                CrearText001()

                'PTG Selection Eraser
                'UTGS     z10170Q   T10171K
                'PTGS     z10171R   T10171K
                BlockTip.SetToolTip(UOSC.PSCR, ToolTextCorrect(mLang.T10170K) & Guardian.TipTextSpace)
                ' Label24 gets the same key as UOSC.PSCR, so pointing at the label or at its
                ' control shows the same help; change the two keys together.
                BlockTip.SetToolTip(Label24, ToolTextCorrect(mLang.T10170K) & Guardian.TipTextSpace)

                'UOSC ->
                'z10014F
                'tooltips Capa Transparencia parameter
                CrearText002()

                'PTG Eraser
                'UOSD     z10180A   T10180K
                'PSCR     z10181A   T10181K
                BlockTip.SetToolTip(UOSD.PSCR, ToolTextCorrect(mLang.T10180K) & Guardian.TipTextSpace)
                ' Same pairing as above: Label8 repeats T10180K from UOSD.PSCR.
                BlockTip.SetToolTip(Label8, ToolTextCorrect(mLang.T10180K) & Guardian.TipTextSpace)

                'UOSC ->
                'z10014F
                'tooltips Capa Transparencia parameter
                'AspectRatio
                CrearText003()

                'UAOR     z10190A   T10190K
                'PSCR     z10191A   T10191K
                BlockTip.SetToolTip(UAOR.PSCR, ToolTextCorrect(mLang.T10190K) & Guardian.TipTextSpace)
                'LROA     z10192A   T10190K
                BlockTip.SetToolTip(LROA, ToolTextCorrect(mLang.T10190K) & Guardian.TipTextSpace)
                'LROB     z10193A   T10190K
                BlockTip.SetToolTip(LROB, ToolTextCorrect(mLang.T10190K) & Guardian.TipTextSpace)

                'CHMA
                'z10012G =  Capa de mascara
                'T10020K =  CalvaVex Creative Studio – Haga clic para conmutar la capa de mascara para
                BlockTip.SetToolTip(CHMA, ToolTextCorrect(mLang.T10200K) & Guardian.TipTextSpace)
                'CHMB
                'z10012H =  Capa de mascara Blanco
                'T10021K =  CalvaVex Creative Studio – Haga clic para conmutar la capa de mascara para
                BlockTip.SetToolTip(CHMB, ToolTextCorrect(mLang.T10200K) & Guardian.TipTextSpace)
                'CHMC
                'z10012I =  Capa de máscara Negro
                'T10022K =  CalvaVex Creative Studio – Haga clic para conmutar la capa de mascara para
                BlockTip.SetToolTip(CHMC, ToolTextCorrect(mLang.T10200K) & Guardian.TipTextSpace)

                'CHFM
                'z10013A =  Tipo de capa absoluta
                'T10030K =  CalvaVex Creative Studio – Haga clic para determinar el tipo de capa absoluta.
                BlockTip.SetToolTip(CHFM, ToolTextCorrect(mLang.T10210K) & Guardian.TipTextSpace)

                'CHIT
                'z10013B =  Tipo de capa inverso
                'T10031K =  CalvaVex Creative Studio – Haga clic para determinar el tipo de capa inverso.
                BlockTip.SetToolTip(CHIT, ToolTextCorrect(mLang.T10220K) & Guardian.TipTextSpace)

                'PALC ->

                'PALC1
                'z13100001 =  Relleno
                'T10100K =  CalvaVex Creative Studio – Añadir nueva capa
                BlockTip.SetToolTip(PALC1, ToolTextCorrect(mLang.T10230K) & Guardian.TipTextSpace)
                'PALC2
                'z13200001 =  Duplicar Capa
                'T20100K =  CalvaVex Creative Studio – Duplicar el capa
                BlockTip.SetToolTip(PALC2, ToolTextCorrect(mLang.T10260K) & Guardian.TipTextSpace)

                'UABV ->
                'z10014F
                'tooltips Capa Transparencia parameter

                'Label63     z10014B    T10270K
                'UABV.PSCR   z10014C    T10271K
                BlockTip.SetToolTip(Label63, ToolTextCorrect(mLang.T10270K) & Guardian.TipTextSpace)
                ' Label63 and UABV.PSCR share T10270K. The label is set first here, which is the
                ' reverse of the other label and control pairs; the order does not matter, since
                ' each call sets a different control.
                BlockTip.SetToolTip(UABV.PSCR, ToolTextCorrect(mLang.T10270K) & Guardian.TipTextSpace)

                'PALC ->

                'PALC3
                'z14100001 =  Fusionar hacia abajo
                'T10200K =  CalvaVex Creative Studio – Mezclar capa con la capa de debajo como una sola
                BlockTip.SetToolTip(PALC3, ToolTextCorrect(mLang.T10280K) & Guardian.TipTextSpace)

                'PALC4
                'z14100002 =  Combinar capas visibles
                'T10205K =  CalvaVex Creative Studio – Combinar capas visibles
                BlockTip.SetToolTip(PALC4, ToolTextCorrect(mLang.T10285K) & Guardian.TipTextSpace)

                'PALC5
                'z14100003 =  Añadir Plano Posterior
                'T10206K =  CalvaVex Creative Studio – Añadir capa de fondo
                BlockTip.SetToolTip(PALC5, ToolTextCorrect(mLang.T10286K) & Guardian.TipTextSpace)

                'Label30     z10015B    T10290K
                'Label29     z10015C    T10300K
                BlockTip.SetToolTip(Label30, ToolTextCorrect(mLang.T10290K) & Guardian.TipTextSpace)
                ' Unlike the label and control pairs, Label30 and Label29 each get their own key,
                ' T10290K and T10300K.
                BlockTip.SetToolTip(Label29, ToolTextCorrect(mLang.T10300K) & Guardian.TipTextSpace)

                'PTAA
                'z11100000 =  Zoom a 12%
                'T10115K =  CalvaVex Creative Studio – Cambiar el factor de zoom
                BlockTip.SetToolTip(PTAA, ToolTextCorrect(mLang.T10310K) & Guardian.TipTextSpace)

                'PTAB
                'z11100000 =  Zoom a 25%
                'T10115K =  CalvaVex Creative Studio – Cambiar el factor de zoom
                BlockTip.SetToolTip(PTAB, ToolTextCorrect(mLang.T10320K) & Guardian.TipTextSpace)

                'PTAC
                'z11100000 =  Zoom a 50%
                'T10115K =  CalvaVex Creative Studio – Cambiar el factor de zoom
                BlockTip.SetToolTip(PTAC, ToolTextCorrect(mLang.T10330K) & Guardian.TipTextSpace)

                'PTAD
                'z11100000 =  Zoom a 100%
                'T10115K =  CalvaVex Creative Studio – Cambiar el factor de zoom
                BlockTip.SetToolTip(PTAD, ToolTextCorrect(mLang.T10340K) & Guardian.TipTextSpace)

                'PTAE
                'z11100000 =  Zoom a Selección
                'T10115K =  CalvaVex Creative Studio – Cambiar el factor de zoom
                BlockTip.SetToolTip(PTAE, ToolTextCorrect(mLang.T10350K) & Guardian.TipTextSpace)

                'PTAF
                'z11100000 =  Zoom a lienzo seleccionado
                'T10115K =  CalvaVex Creative Studio – Cambiar el factor de zoom
                BlockTip.SetToolTip(PTAF, ToolTextCorrect(mLang.T10360K) & Guardian.TipTextSpace)

                'UATR ->
                'z10014F
                'tooltips Capa Transparencia parameter

                'LRTA     z11100000 T10380K
                'LRTB     z11100000 T10380K
                'UATR     z11100000 T10370K
                BlockTip.SetToolTip(UATR.PSCR, ToolTextCorrect(mLang.T10370K) & Guardian.TipTextSpace)
                ' LRTA and LRTB each get their own key, T10380K and T10390K, while UATR.PSCR above
                ' uses T10370K.
                BlockTip.SetToolTip(LRTA, ToolTextCorrect(mLang.T10380K) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(LRTB, ToolTextCorrect(mLang.T10390K) & Guardian.TipTextSpace)

                'PTSA
                'z11100000 =  Aviso Herramienta Filtro - Brillo
                'T10115K =  CalvaVex Creative Studio – Cambiar el factor de zoom
                BlockTip.SetToolTip(PTSA, ToolTextCorrect(mLang.T10400K) & Guardian.TipTextSpace)
                ' PTSA to PTSE get consecutive keys stepping by ten, T10400K to T10440K, so each
                ' button has a text of its own.
                BlockTip.SetToolTip(PTSB, ToolTextCorrect(mLang.T10410K) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PTSC, ToolTextCorrect(mLang.T10420K) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PTSD, ToolTextCorrect(mLang.T10430K) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PTSE, ToolTextCorrect(mLang.T10440K) & Guardian.TipTextSpace)

                'PALD1 -
                'z16100000 =  Rota
                'T10115K =  CalvaVex Creative Studio – rotar la imagen en sentido antihorario 90 grados
                BlockTip.SetToolTip(PALD1, ToolTextCorrect(mLang.T10450K) & Guardian.TipTextSpace)

                'PALD2
                'z16100001 =  Rota
                'T10116K =  CalvaVex Creative Studio – rotar la imagen 90 grados en el sentido de las agujas del reloj
                BlockTip.SetToolTip(PALD2, ToolTextCorrect(mLang.T10460K) & Guardian.TipTextSpace)

                'PALD3
                'z16100002 =  Rotate 180 degrees
                'T10116K =  CalvaVex Creative Studio – rotar la imagen hasta 180 grados
                BlockTip.SetToolTip(PALD3, ToolTextCorrect(mLang.T10461K) & Guardian.TipTextSpace)

                'PALD4
                'z16100003 =  Rotar 10 grados
                'T10116K =  CalvaVex Creative Studio – rotar la imagen de forma limitada entre +/- 10 grados
                BlockTip.SetToolTip(PALD4, ToolTextCorrect(mLang.T10462K) & Guardian.TipTextSpace)

                'PALE1
                'z17100000 =  Efecto Espejo
                'T10116K =  CalvaVex Creative Studio – Aplicar efectos de espejo de la imagen o espejo desde arriba
                BlockTip.SetToolTip(PALE1, ToolTextCorrect(mLang.T10470K) & Guardian.TipTextSpace)

                'Label37
                BlockTip.SetToolTip(Label37, ToolTextCorrect(mLang.T10500K) & Guardian.TipTextSpace)

                'UCOR ->
                'Label37    z11100000 T10480K
                'UCOR       z11100000 T11480K
                BlockTip.SetToolTip(UCOR.PSCR, ToolTextCorrect(mLang.T10500K) & Guardian.TipTextSpace)

                'UCOG ->
                'Label65    z11100000 T10471K
                'UCOG        z11100000 T11471K
                BlockTip.SetToolTip(Label65, ToolTextCorrect(mLang.T10510K) & Guardian.TipTextSpace)
                ' Label65 and UCOG.PSCR share T10510K, the same pairing used for UCOR with T10500K
                ' and for UCOB and UCOA below.
                BlockTip.SetToolTip(UCOG.PSCR, ToolTextCorrect(mLang.T10510K) & Guardian.TipTextSpace)

                'UCOB ->
                'Label27    z11100000 T10473K
                'UCOB       z11100000 T11473K
                BlockTip.SetToolTip(Label27, ToolTextCorrect(mLang.T10520K) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(UCOB.PSCR, ToolTextCorrect(mLang.T10520K) & Guardian.TipTextSpace)

                'UCOA ->
                'Label31    z11100000 T10475K
                'UCOA       z11100000 T11475K
                BlockTip.SetToolTip(Label31, ToolTextCorrect(mLang.T10530K) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(UCOA.PSCR, ToolTextCorrect(mLang.T10530K) & Guardian.TipTextSpace)

                'PCOX
                'z18100000 =  Toma cuentagotas color de testigo
                'T10489K =  CalvaVex Creative Studio – Tienda el cuentagotas Color identificador
                BlockTip.SetToolTip(PCOX, ToolTextCorrect(mLang.T10540K) & Guardian.TipTextSpace)

                'PCOA
                'z18100001 =  Boxcolor Activo en herramienta lápiz
                'T10481K =  CalvaVex Creative Studio – herramienta Pen Color activa
                BlockTip.SetToolTip(PCOA, ToolTextCorrect(mLang.T10550K) & Guardian.TipTextSpace)

                'PCOC
                'z18100002 =  Boxcolor cambio manual
                'T10482K =  CalvaVex Creative Studio – herramienta Pen Color cambiado
                BlockTip.SetToolTip(PCOC, ToolTextCorrect(mLang.T10560K) & Guardian.TipTextSpace)

                'PCOB
                'z18100003 =  Boxcolor Activo en herramienta spray
                'T10483K =  CalvaVex Creative Studio – herramienta Pen Color activa
                BlockTip.SetToolTip(PCOB, ToolTextCorrect(mLang.T10570K) & Guardian.TipTextSpace)

                'PCOD
                'z18100004 =  Boxcolor cambio manual
                'T10484K =  CalvaVex Creative Studio – herramienta Pen Color cambiado
                BlockTip.SetToolTip(PCOD, ToolTextCorrect(mLang.T10580K) & Guardian.TipTextSpace)

                'PCOF
                'z18100005 =  Boxcolor Activo en herramienta cuadro
                'T10485K =  CalvaVex Creative Studio – herramienta Pen Color activa
                BlockTip.SetToolTip(PCOF, ToolTextCorrect(mLang.T10590K) & Guardian.TipTextSpace)

                'PCOE
                'z18100006 =  Boxcolor cambio manual
                'T10486K =  CalvaVex Creative Studio – herramienta Pen Color cambiado
                BlockTip.SetToolTip(PCOE, ToolTextCorrect(mLang.T10600K) & Guardian.TipTextSpace)

                'PanelSize
                'z19100000 =  Penszie Cuadro de texto
                'T10139K =  CalvaVex Creative Studio – herramienta Pen Tamaño Cuadro de texto
                BlockTip.SetToolTip(pPenSize, ToolTextCorrect(mLang.T10610K) & Guardian.TipTextSpace)
                'PPLT
                'z19100006 =  Activa la paleta de Color
                'T10145K =  CalvaVex Creative Studio – cambio Palette de Colores activo
                BlockTip.SetToolTip(pPalette, ToolTextCorrect(mLang.T10620K) & Guardian.TipTextSpace)

                'Panel Direction Controls
                BlockTip.SetToolTip(PDRA, ToolTextCorrect(mLang.T10630K) & Guardian.TipTextSpace)
                ' PDRA to PDRE each get their own key, T10630K to T10670K in steps of ten.
                BlockTip.SetToolTip(PDRB, ToolTextCorrect(mLang.T10640K) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PDRC, ToolTextCorrect(mLang.T10650K) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PDRD, ToolTextCorrect(mLang.T10660K) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PDRE, ToolTextCorrect(mLang.T10670K) & Guardian.TipTextSpace)

                'PanelHue
                'z19100007 =  Activa Hue Ajuste Panel
                'T10150K =  CalvaVex Creative Studio – Panel activa ajuste de matiz
                BlockTip.SetToolTip(PHSG, ToolTextCorrect(mLang.T10680K) & Guardian.TipTextSpace)

                'UGRD -> ' z90160Z
                'UGRD         z19100022 T19190K =  Graduate control Invertir Axis-X y gradiente Eje Y
                BlockTip.SetToolTip(UGRD.PSCR, ToolTextCorrect(mLang.T10690K) & Guardian.TipTextSpace)

                'PALG2
                'z19200022 =  Graduate Aucueste imagen Efecto Omitir
                'T10750K =  CalvaVex Creative Studio – Graduado de ajuste de la imagen Efecto Omitir
                BlockTip.SetToolTip(PALG2, ToolTextCorrect(mLang.T10730K) & Guardian.TipTextSpace)

                'PHDE
                'z19200024 =  herramienta de nitidez detalles activar
                'T10751K =  CalvaVex Creative Studio – tentar de detalle en el área seleccionada
                BlockTip.SetToolTip(PHDE, ToolTextCorrect(mLang.T10740K) & Guardian.TipTextSpace)

                'CHDE
                'z19200025 =  herramienta de nitidez detalles conmutar
                'T10751K =  CalvaVex Creative Studio – tentar de detalle en el área seleccionada
                BlockTip.SetToolTip(CHDE, ToolTextCorrect(mLang.T10750K) & Guardian.TipTextSpace)

                'CHSF
                'z19200026 =  herramienta Dropper conmutar
                'T10151K =  CalvaVex Creative Studio – Seleccionar Dropper
                BlockTip.SetToolTip(CHSF, ToolTextCorrect(mLang.T10760K) & Guardian.TipTextSpace)

                'CHSG
                'z19200027 =  Graduate efecto herramienta conmutador de promoción
                'T10753K =  CalvaVex Creative Studio – Graduado de efecto de imagen
                BlockTip.SetToolTip(CHSG, ToolTextCorrect(mLang.T10780K) & Guardian.TipTextSpace)

                'PBCP
                'z19201000 =  Carga capa archivo
                'T10801K =  CalvaVex Creative Studio – Cargue la capa de archivo en la galería de la capa
                BlockTip.SetToolTip(PBCP, ToolTextCorrect(mLang.T10810K) & Guardian.TipTextSpace)

                'PM2D
                'z19201001 =  Carga Gimp ingresar capa DB
                'T10802K =  CalvaVex Creative Studio – Cargue la capa de Gimp en la base de datos gimp stratch paint
                BlockTip.SetToolTip(PM2D, ToolTextCorrect(mLang.T10820K) & Guardian.TipTextSpace)

                'PM2E
                'z19201002 =  Carga lienzo archivo
                'T10803K =  CalvaVex Creative Studio – Cargue lienzo desde la base de datos del lienzo de pintura
                BlockTip.SetToolTip(PM2E, ToolTextCorrect(mLang.T10830K) & Guardian.TipTextSpace)
        End Select

    End Sub

End Class
