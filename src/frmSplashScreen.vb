Imports System.Globalization
Imports System.Threading
Imports System.Resources
Imports System.Reflection
Imports HDFrame
Imports HDFrame.Globalization
Imports HDFrame.SoftReg

Public Class frmSplashScreen

    Private _headerText As String = String.Empty

    ''' <summary>
    ''' Starts as True, so closing the window any way other than Start counts as an abort. Only
    ''' StartButton_Click sets it to False.
    ''' </summary>
    Private _Aborted As Boolean = True
    Public ReadOnly Property Aborted() As Boolean
        Get
            Return _Aborted
        End Get
    End Property


    Public Sub New()
        InitializeComponent()
    End Sub

    ' Definiere Verweis auf Lizenzobjekt
    Private _SoftReg As IHDSoftReg = SRFactory.SoftReg("AA0", "Calais")

    ' Definiere Verweis auf Registrierungsdialog
    Private wSplashRegistration As frmSplashRegistration = Nothing

#Region " Eventhandler der Form "

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Nehme Backgroundbitmap
        Me.ClientSize = BackgroundImage.Size


        Me.DoubleBuffered = True

        Me.Text = " " & CRETGlobal.ProductName()


        ' Setze Logo an Position

        Dim originalImage As Image = Me.BackgroundImage
        Dim dalnono_logo As New Bitmap(My.Resources.DALNONO_logo)

        ' The logo is drawn into the background image itself, so SplashScreen_Paint needs no extra
        ' drawing for it.
        Dim g As Graphics = Graphics.FromImage(originalImage)
        Dim transparentAttribute As New System.Drawing.Imaging.ImageAttributes()
        ' Every pixel with the same colour as the logo's top-left pixel is drawn transparent.
        transparentAttribute.SetColorKey(dalnono_logo.GetPixel(0, 0), dalnono_logo.GetPixel(0, 0))

        ' Places the logo 20 pixels from the left and bottom edges. A 400 pixel high background
        ' with a 60 pixel logo gives a top of 320.
        Dim logoRect As New Rectangle(20, originalImage.Height - dalnono_logo.Height - 20, dalnono_logo.Width, dalnono_logo.Height)
        g.DrawImage(dalnono_logo, logoRect, 0, 0, dalnono_logo.Width, dalnono_logo.Height, GraphicsUnit.Pixel, transparentAttribute)
        g.Dispose()

        ' Prüfe, ob Software zum Betrieb freigeschaltet ist
        CheckVersionLimit()

        ' Befülle Sprache
        FillLanguageComboBox()
    End Sub

    ''' <summary>
    ''' Prüfe, ob die Version zeitlich freigeschaltet ist.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckVersionLimit()
        ' Or does not short-circuit, so RemainingTerm is read even when the check fails. A term of
        ' 29 shows the panel and hides Start. A valid check with 30 or more keeps the normal
        ' start.
        If Not _SoftReg.CheckFromSettings() Or _SoftReg.RemainingTerm < 30 Then
            ' Deaktiviere Starten-Button
            StartButton.Visible = False

            ' Erzeuge Dialog zum Freischalten des Produkts
            wSplashRegistration = New frmSplashRegistration()

            ' Docke Dialog im Panel unter
            HDFrame.HelpFunction.DockWinInControl(wSplashRegistration, RegistrationPanel)

            ' Reagiere auf Ereignis, dass die Software freigeschaltet wurde
            AddHandler wSplashRegistration.UnLock, AddressOf wSplashRegistration_UnLock

            ' Zeige Dialog an
            wSplashRegistration.Show()

            ' Füge Dialog dem unteren Panel hinzu
            If _SoftReg.IsOk Then
                RegistrationPanel.Height = 340
            Else
                RegistrationPanel.Height = 310
            End If
            RegistrationPanel.Visible = True

            ' Start in the registration dialog goes through the same handler as the button, so the
            ' chosen culture is applied and saved and Aborted is cleared in the same way.
            AddHandler wSplashRegistration.Start, AddressOf StartButton_Click

        End If
    End Sub

    ''' <summary>
    ''' Behandelt das Freischalten der Software.
    ''' Blendet die Registrierungs-Eingaben aus und
    ''' Aktiviert den Start-Button.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub wSplashRegistration_UnLock(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Blende Panel der Registrierung aus
        RegistrationPanel.Visible = False
        StartButton.Visible = True
        ' Clearing the reference stops RefreshText from passing later language changes to the
        ' dialog.
        wSplashRegistration = Nothing
        Me.Invalidate()
    End Sub

    Private Sub SplashScreen_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Using fontLarge As New Font("Arial", 24, FontStyle.Bold)

            ' Four layers are drawn back to front, each one pixel further up and left: dark gray
            ' at (10,27), gray at (9,26), black at (8,25) and white at (7,24). The header stays
            ' empty until RefreshText has run.
            Dim topLeft As New Point(10, 27)

            Dim offset As Integer = -3

            ' Zeichne Kopftext mit Schatten
            e.Graphics.DrawString(_headerText, fontLarge, Brushes.DarkGray, topLeft)
            e.Graphics.DrawString(_headerText, fontLarge, Brushes.Gray, topLeft.X - 1, topLeft.Y - 1)
            e.Graphics.DrawString(_headerText, fontLarge, Brushes.Black, topLeft.X - 2, topLeft.Y - 2)
            e.Graphics.DrawString(_headerText, fontLarge, Brushes.White, topLeft.X + offset, topLeft.Y + offset)

        End Using
    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click

        ' Setze aktuelles Culture-Objekt
        Dim culture As CultureInfo

        If LanguageImageComboBox.SelectedItem IsNot Nothing Then

            culture = DirectCast(DirectCast(LanguageImageComboBox.SelectedItem, ImageComboItem).Tag, CultureInfo)

            If culture IsNot Nothing Then

                ' CultureInfo.ToString returns the culture name, which FillLanguageComboBox
                ' compares with CultureInfo.Name on the next start.
                Thread.CurrentThread.CurrentCulture = culture
                Thread.CurrentThread.CurrentUICulture = culture

                ' Speichere Namen der Sprache
                Setting.SetValue("Culture", "CurrentCulture", culture.ToString())

            End If

        End If

        _Aborted = False

        Me.Close()

    End Sub

    ''' <summary>
    ''' Setting SelectedIndex at the end of FillLanguageComboBox raises this, so the header and
    ''' button texts are set during load.
    ''' </summary>
    Private Sub LanguageImageComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LanguageImageComboBox.SelectedIndexChanged

        ' Aktualisiere Text in Layout
        RefreshText()

    End Sub

#End Region

#Region " Comboboxen selektieren "

    ''' <summary>
    ''' Behandelt das Füllen der Languages-Box. Es werden nur
    ''' die Sprachen und nicht die Kulturen hinzugefügt.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillLanguageComboBox()

        ' Füge Bild zur Imagelist hinzu
        Dim flagImageList As New ImageList()
        ' Each item's image index equals its item index, so exactly one image must be added per
        ' listed entry. A blank image is added when there is no flag.
        LanguageImageComboBox.ImageList = flagImageList

        ' Füge nur Sprachen, nicht Kulturen hinzu
        Dim languageCollector As New LanguageCollector()

        Dim wCultures As CultureInfoDisplayItem()

        Dim wIndex As Integer

        ' Ermittle vorhandene Sprachen der erzeugten Übersetzungen
        wCultures = languageCollector.GetLanguages(LanguageCollector.LanguageNameDisplay.None, wIndex)

        ' Nehme current Culture, falls Steuerdatei leer
        Dim wCurrentCultureName As String = Application.CurrentCulture.Name

        ' Sprachindex wird ev. durch Steuerdatei bestimmt
        Dim wIdx As Integer = -1

        ' Prüfe, ob bereit aktuelle Sprache bekannt ist
        Dim wCurrentLanguage As String = Setting.GetValue(Of String)("Culture", "CurrentCulture", "")

        If wCultures.Length > 0 Then

            Dim wItemIndex As Integer = -1
            For wIndex = 0 To wCultures.Length - 1

                ' Only cultures with a region part, such as "de-DE", are listed. Neutral names
                ' without a hyphen are skipped.
                If wCultures(wIndex).CultureInfo.Name.IndexOf("-") > -1 Then

                    ' Counts listed entries only, so it differs from wIndex once a neutral culture
                    ' has been skipped.
                    wItemIndex += 1

                    ' Lade Flagge 
                    Dim wlaguageImage = languageCollector.GetNationalFlag(wCultures(wIndex).CultureInfo)

                    If wlaguageImage IsNot Nothing Then
                        ' Lade standard Flagge
                        flagImageList.Images.Add(wlaguageImage)
                    Else
                        ' Falls keine Flagge vorhanden ...
                        ' Erzeuge DummyBild, da ansonsten Textausrichtung nicht stimmt
                        Dim wBmp As New Bitmap(16, 16)

                        Dim wGraphics As Graphics = Graphics.FromImage(wBmp)
                        wGraphics.Clear(Color.White)
                        wGraphics.Dispose()

                        flagImageList.Images.Add(wBmp)
                    End If

                    LanguageImageComboBox.Items.Add(New ImageComboItem(wCultures(wIndex).DisplayName, wItemIndex, wCultures(wIndex).CultureInfo))

                    ' Prüfe, ob aktuell eingestellte Sprache ermittelt wurde 
                    ' (aus Steuerdatei oder aus neutraler Sprache)
                    If wCurrentLanguage.Length > 0 Then
                        If wCultures(wIndex).CultureInfo.Name = wCurrentLanguage Then wIdx = wItemIndex
                    Else
                        If wCultures(wIndex).CultureInfo.Name = wCurrentCultureName Then wIdx = wItemIndex
                    End If

                End If
            Next
        Else

            ' Without any translations, the application culture becomes the only entry and is
            ' selected.
            Dim wLanguageImage = languageCollector.GetNationalFlag(Application.CurrentCulture)

            If wLanguageImage IsNot Nothing Then
                flagImageList.Images.Add(wLanguageImage)
            Else
                ' Erzeuge DummyBild, da ansonsten Textausrichtung nicht stimmt
                Dim wBmp As New Bitmap(16, 16)

                Dim wGraphics As Graphics = Graphics.FromImage(wBmp)
                wGraphics.Clear(Color.White)
                wGraphics.Dispose()

                flagImageList.Images.Add(wBmp)
            End If

            LanguageImageComboBox.Items.Add(New ImageComboItem(Application.CurrentCulture.NativeName, 0, Application.CurrentCulture))
            wIdx = 0

        End If

        If wIdx > -1 Then
            LanguageImageComboBox.SelectedIndex = wIdx
        ElseIf LanguageImageComboBox.Items.Count > 0 Then
            LanguageImageComboBox.SelectedIndex = 0
        End If


    End Sub

#End Region

#Region " Helper "

    ''' <summary>
    ''' Aktualisiere die Übersetzung in den SteuerElementen
    ''' in Abhängikeit der Auswahl
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshText()

        If LanguageImageComboBox.SelectedItem Is Nothing Then Return

        Dim _rm As New ResourceManager("CRET.splashscreen", GetType(frmSplashScreen).Assembly)

        Dim culture As CultureInfo = DirectCast(DirectCast(LanguageImageComboBox.SelectedItem, ImageComboItem).Tag, CultureInfo)

        If culture Is Nothing Then
            Exit Sub
        End If

        ' Setze aktuelles Culture-Objekt
        Thread.CurrentThread.CurrentCulture = culture
        Thread.CurrentThread.CurrentUICulture = culture

        ' Setze aktuellen Text in Steuerelementen
        Try

            ' Any exception while loading texts is ignored, leaving the texts already set in
            ' place.
            _headerText = _rm.GetString("Text", culture)
            StartButton.Text = _rm.GetString("StartButton", culture)

            ' The expiry text comes from the form's own resources and takes RemainingTerm as its
            ' {0} argument.
            If lblInfoExpiryDate.Visible Then
                _rm = New ResourceManager("CRET.frmSplashScreen", GetType(frmSplashScreen).Assembly)

                lblInfoExpiryDate.Text = String.Format(_rm.GetString("lblInfoExpiryDate.Text", culture), _SoftReg.RemainingTerm)
            End If

            If wSplashRegistration IsNot Nothing Then
                wSplashRegistration.RefreshText(culture)
            End If

        Catch Ex As Exception
            ' In Fehlerfalle, tue nichts
        End Try

        Me.Invalidate()

    End Sub

#End Region

    Private Sub Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Logo.Click

        ' Zeige Hersteller-Information
        Dim wAbout As New frmAbout()
        wAbout.ShowDialog()
        wAbout.Dispose()

    End Sub
End Class
