''' <summary>
''' Lets the user pick a TV output mode, source resolution, quality, CPU type and ISO creation over
''' a series of panel pages, then passes the choices back to the main form. The constructor receives
''' the main form, its DVD options and the wizard settings. Load shows those settings in the radio
''' buttons and starts the panel. The Finish handler reads the buttons back into the same two
''' objects and assigns them to the main form. The Next and Previous buttons drive page changes, and
''' the panel's change events turn those buttons and Finish on or off.
''' </summary>
Public Class Wizard
    Dim lang As String
    ''' <summary>
    ''' The constructor replaces both default instances with its arguments before Load runs.
    ''' </summary>
    Dim assistente As Form1.wizardType = New Form1.wizardType
    Dim opcoesDVD As Form1.opDVD = New Form1.opDVD
    ''' <summary>
    ''' Used only in terminar_Click, where the edited settings are assigned to it.
    ''' </summary>
    Dim mainForm As Form1

    Private Sub Wizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        formLanguage()
        'Set interface after main form.
        Select Case opcoesDVD.opcao
            ' Display option values 0, 1 and 2 check the crt, lcd and fullscr buttons. Any other
            ' value leaves the group with nothing checked.
            Case 0
                Me.crt.Checked = True
            Case 1
                Me.lcd.Checked = True
            Case 2
                Me.fullscr.Checked = True
        End Select
        ' Only the exact strings "SD" or "HD" check a button. Any other string leaves both
        ' unchecked, and terminar_Click then keeps the old value.
        If Me.assistente.resolucaoTipo = "SD" Then
            Me.sd.Checked = True
        ElseIf Me.assistente.resolucaoTipo = "HD" Then
            Me.hd.Checked = True
        End If
        ' Quality and ISO follow the same rule: only 0 or 1 select a button.
        If Me.assistente.qualidade = 0 Then
            Me.fast.Checked = True
        ElseIf Me.assistente.qualidade = 1 Then
            Me.slow.Checked = True
        End If
        If Me.assistente.iso = 0 Then
            Me.noIso.Checked = True
        ElseIf Me.assistente.iso = 1 Then
            Me.yesIso.Checked = True
        End If
        ' Unlike the other groups, this one always checks a button, because a False flag selects
        ' single core.
        If Me.assistente.multiCore Then
            Me.multiCore.Checked = True
        Else
            Me.singleCore.Checked = True
        End If
        Me.WizardPanel1.StartWizard(Me)
        ' Finish stays disabled until OnNextUI reports index 3.
        Me.terminar.Enabled = False
        ' These handlers are attached after StartWizard, so they do not see any page change raised
        ' while the panel starts.
        AddHandler WizardPanel1.OnNextUI, AddressOf WizardPanel1_OnNextUI
        AddHandler WizardPanel1.OnPrevUI, AddressOf WizardPanel1_OnPrevUI
    End Sub

    Private Sub formLanguage()
        ' Any language value other than "english" falls through to the Portuguese texts.
        If Me.lang = "english" Then
            Me.Text = "AVI2ISO Wizard"
            Me.step1.Text = "Step 1"
            Me.step2.Text = "Step 2"
            Me.step3.Text = "Step 3"
            Me.step4.Text = "Step 4"
            Me.step5.Text = "Step 5 (final)"
            Me.benvindo.Text = "Welcome to Conversion Wizard." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "This window will help you to configure all tabs in a few steps"
            Me.ShowWizard.Text = "Don't show this window ( wizard ) again"
            Me.anterior.Text = "Previous"
            Me.seguinte.Text = "Next"
            Me.terminar.Text = "Finish"
            Me.Label5.Text = "Please select your desired output for your TV"
            Me.fullscr.Text = "Full Screen"
            Me.Label1.Text = "Please select your source type"
            Me.sd.Text = "SD - Standard Definition or Lower ( DVD Rips )"
            Me.hd.Text = "HD - High Definition ( BluRay Rips )"
            Me.Label4.Text = "Please select your target quality"
            Me.fast.Text = "Low Quality ( Fast - Without Filters )"
            Me.slow.Text = "High Quality ( Slow - With Filters )"
            Me.Label3.Text = "Please select your PC ( CPU ) System type"
            Me.Label11.Text = "Do you wish to make a DVD Image ( ISO ) ?  You don't need this, it will take more time"
            Me.yesIso.Text = "Yes"
            Me.noIso.Text = "No"
            Me.Label2.Text = "You have successfully configured AVI2ISO with your preferences" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "You can now convert or review all options in menu TWEAKS or in Main Window"
        Else
            Me.Text = "Assistente AVI2ISO"
            Me.step1.Text = "Passo 1"
            Me.step2.Text = "Passo 2"
            Me.step3.Text = "Passo 3"
            Me.step4.Text = "Passo 4"
            Me.step5.Text = "Passo 5 (final)"
            Me.benvindo.Text = "Bem-vindo ao Assistente de conversão." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Este ecrã vai ajudá-lo a configurar todos os separadores em poucos passos"
            Me.ShowWizard.Text = "Não mostrar esta janela ( assistente ) outra vez"
            Me.anterior.Text = "Anterior"
            Me.seguinte.Text = "Seguinte"
            Me.terminar.Text = "Terminar"
            Me.Label5.Text = "Por favor seleccione a saída desejada para a sua TV"
            Me.fullscr.Text = "Ecrã Inteiro"
            Me.Label1.Text = "Por favor seleccione o tipo de filme original"
            Me.sd.Text = "SD - Baixa Definição ( DVD Rips ) "
            Me.hd.Text = "HD - Alta Definição ( BluRay Rips )"
            Me.Label4.Text = "Por favor seleccione a qualidade desejada"
            Me.fast.Text = "Baixa Qualidade ( Rápido - Sem Filtros )"
            Me.slow.Text = "Alta Qualidade ( Lento - Com Filtros )"
            Me.Label3.Text = "Por favor seleccione o seu tipo de PC ( CPU )"
            Me.Label11.Text = "Deseja fazer a imagem do DVD ( ISO ) ? Não precisa disto, isto faz demorar mais tempo"
            Me.yesIso.Text = "Sim"
            Me.noIso.Text = "Não"
            Me.Label2.Text = "Você configurou com sucesso o AVI2ISO de acordo com as suas preferências" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Pode agora converter ou rever todas as opções no menu Afinações e janela principal"
        End If
    End Sub

    Private Sub seguinte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seguinte.Click
        WizardPanel1.NextUI()
        ' Returns focus to the form after the panel switches pages.
        Me.Focus()
    End Sub

    Private Sub anterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles anterior.Click
        WizardPanel1.PreviosUI()
        ' Any step back hides Finish again. OnPrevUI does the same when the panel raises it.
        Me.terminar.Enabled = False
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Every page allows moving forward. Index 3 is treated as the last page: for example, stepping
    ''' onto index 3 switches Next off and Finish on, leaving only Previous and Finish usable.
    ''' </summary>
    Private Sub WizardPanel1_OnNextUI(ByVal e As WizardControl.OnUIChangeEventArgs)
        Me.anterior.Enabled = True
        Select Case e.ActiveUIIndex
            Case 3
                e.CanMoveNextUI = True
                Me.seguinte.Enabled = False
                Me.terminar.Enabled = True
                Me.anterior.Enabled = True
            Case Else
                e.CanMoveNextUI = True
        End Select
    End Sub

    ''' <summary>
    ''' Going back always restores Next and blocks Finish. Only index 1 also disables Previous; the
    ''' other cases do nothing.
    ''' </summary>
    Private Sub WizardPanel1_OnPrevUI(ByVal e As WizardControl.OnUIChangeEventArgs)
        seguinte.Enabled = True
        Me.terminar.Enabled = False
        Select Case e.ActiveUIIndex
            Case 0
            Case 1
                Me.anterior.Enabled = False
            Case 2
            Case 3
        End Select
    End Sub

    ''' <summary>
    ''' Stores the caller's objects and seeds the wizard's display choice from the DVD options, so
    ''' both start on the same value.
    ''' </summary>
    Public Sub New(ByRef main As Form1, ByVal opt As Form1.opDVD, ByVal wiz As Form1.wizardType, ByVal linguagem As String)
        InitializeComponent()
        Me.mainForm = main
        Me.lang = linguagem
        Me.assistente = wiz
        Me.opcoesDVD = opt
        Me.assistente.opcao = opt.opcao
    End Sub

    Private Sub terminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles terminar.Click
        ' Each radio group writes its value only when one of its buttons is checked. If none is
        ' checked, the earlier value stays.
        If crt.Checked Then
            Me.assistente.opcao = 0
        ElseIf lcd.Checked Then
            Me.assistente.opcao = 1
        ElseIf fullscr.Checked Then
            Me.assistente.opcao = 2
        End If
        'Set main option
        Me.opcoesDVD.opcao = Me.assistente.opcao
        ' "SD" and "HD" are the same strings Load tests, so a setting saved here is shown again
        ' the next time the wizard opens.
        If Me.sd.Checked Then
            Me.assistente.resolucaoTipo = "SD"
        ElseIf Me.hd.Checked Then
            Me.assistente.resolucaoTipo = "HD"
        End If
        If Me.fast.Checked Then
            Me.assistente.qualidade = 0
        ElseIf Me.slow.Checked Then
            Me.assistente.qualidade = 1
        End If
        If Me.singleCore.Checked Then
            Me.assistente.multiCore = False
        ElseIf Me.multiCore.Checked Then
            Me.assistente.multiCore = True
        End If
        If Me.noIso.Checked Then
            Me.assistente.iso = 0
        ElseIf Me.yesIso.Checked Then
            Me.assistente.iso = 1
        End If
        ' The box means "don't show again", so a checked box stores False in mostrarWizard.
        If Me.ShowWizard.Checked Then
            Me.assistente.mostrarWizard = False
        Else
            Me.assistente.mostrarWizard = True
        End If
        ' This is the only place the wizard writes to the main form. Closing the window any other
        ' way skips these assignments.
        Me.mainForm.assistente = Me.assistente
        Me.mainForm.opcoesDVD = Me.opcoesDVD
        Me.Close()
    End Sub
End Class
