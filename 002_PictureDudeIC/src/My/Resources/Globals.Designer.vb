Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Globals

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PictureDudeIC.Globals", GetType(Globals).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Drehen.
        '''</summary>
        Friend Shared ReadOnly Property Angle() As String
            Get
                Return ResourceManager.GetString("Angle", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to _konvertiert, the suffix appended to a source folder to name the default target folder.
        '''</summary>
        Friend Shared ReadOnly Property Appendix_Converted() As String
            Get
                Return ResourceManager.GetString("Appendix_Converted", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Änderungen übernehmen.
        '''</summary>
        Friend Shared ReadOnly Property ApplyButton() As String
            Get
                Return ResourceManager.GetString("ApplyButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Hintergrundfarbe:.
        '''</summary>
        Friend Shared ReadOnly Property Backgroundcolor() As String
            Get
                Return ResourceManager.GetString("Backgroundcolor", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unten.
        '''</summary>
        Friend Shared ReadOnly Property Bottom() As String
            Get
                Return ResourceManager.GetString("Bottom", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Kompatibilitätsproblem gefunden..
        '''</summary>
        Friend Shared ReadOnly Property BrowserError() As String
            Get
                Return ResourceManager.GetString("BrowserError", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Farbe.
        '''</summary>
        Friend Shared ReadOnly Property ButtonChange() As String
            Get
                Return ResourceManager.GetString("ButtonChange", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Freistellen.
        '''</summary>
        Friend Shared ReadOnly Property ButtonCrop() As String
            Get
                Return ResourceManager.GetString("ButtonCrop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Effekte.
        '''</summary>
        Friend Shared ReadOnly Property ButtonEffects() As String
            Get
                Return ResourceManager.GetString("ButtonEffects", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Belichtung.
        '''</summary>
        Friend Shared ReadOnly Property ButtonExposure() As String
            Get
                Return ResourceManager.GetString("ButtonExposure", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Exif-Daten.
        '''</summary>
        Friend Shared ReadOnly Property ButtonExifGeneral() As String
            Get
                Return ResourceManager.GetString("ButtonExifGeneral", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nach Unten Verschieben.
        '''</summary>
        Friend Shared ReadOnly Property ButtonMoveDown() As String
            Get
                Return ResourceManager.GetString("ButtonMoveDown", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nach Oben Verschieben.
        '''</summary>
        Friend Shared ReadOnly Property ButtonMoveUp() As String
            Get
                Return ResourceManager.GetString("ButtonMoveUp", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Datei(en) öffnen.
        '''</summary>
        Friend Shared ReadOnly Property ButtonOpenFiles() As String
            Get
                Return ResourceManager.GetString("ButtonOpenFiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ordner öffnen.
        '''</summary>
        Friend Shared ReadOnly Property ButtonOpenFolder() As String
            Get
                Return ResourceManager.GetString("ButtonOpenFolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Rote Augen.
        '''</summary>
        Friend Shared ReadOnly Property ButtonRedEye() As String
            Get
                Return ResourceManager.GetString("ButtonRedEye", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Datei entfernen.
        '''</summary>
        Friend Shared ReadOnly Property ButtonRemove() As String
            Get
                Return ResourceManager.GetString("ButtonRemove", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Alle Dateien entfernen.
        '''</summary>
        Friend Shared ReadOnly Property ButtonRemoveAllFiles() As String
            Get
                Return ResourceManager.GetString("ButtonRemoveAllFiles", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Größe.
        '''</summary>
        Friend Shared ReadOnly Property ButtonResize() As String
            Get
                Return ResourceManager.GetString("ButtonResize", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Drehen / Spiegeln.
        '''</summary>
        Friend Shared ReadOnly Property ButtonRotate() As String
            Get
                Return ResourceManager.GetString("ButtonRotate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Auswählen.
        '''</summary>
        Friend Shared ReadOnly Property ButtonSelect() As String
            Get
                Return ResourceManager.GetString("ButtonSelect", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Wasserzeichen.
        '''</summary>
        Friend Shared ReadOnly Property ButtonWatermark() As String
            Get
                Return ResourceManager.GetString("ButtonWatermark", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Abbrechen.
        '''</summary>
        Friend Shared ReadOnly Property CancelButton() As String
            Get
                Return ResourceManager.GetString("CancelButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Schließen.
        '''</summary>
        Friend Shared ReadOnly Property CloseButton() As String
            Get
                Return ResourceManager.GetString("CloseButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Farbmodus:.
        '''</summary>
        Friend Shared ReadOnly Property Colormode() As String
            Get
                Return ResourceManager.GetString("Colormode", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Kompression:.
        '''</summary>
        Friend Shared ReadOnly Property Compressison() As String
            Get
                Return ResourceManager.GetString("Compressison", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Freistellen.
        '''</summary>
        Friend Shared ReadOnly Property CropButton() As String
            Get
                Return ResourceManager.GetString("CropButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Strg.
        '''</summary>
        Friend Shared ReadOnly Property Ctrl() As String
            Get
                Return ResourceManager.GetString("Ctrl", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to &lt;Leeres Profil&gt;.
        '''</summary>
        Friend Shared ReadOnly Property EmptyProfile() As String
            Get
                Return ResourceManager.GetString("EmptyProfile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Lizenzdateien (.xml, .lic)|*.xml;*.lic.
        '''</summary>
        Friend Shared ReadOnly Property FileDialogFilter_LicFile() As String
            Get
                Return ResourceManager.GetString("FileDialogFilter_LicFile", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dateiformat:.
        '''</summary>
        Friend Shared ReadOnly Property Fileformat() As String
            Get
                Return ResourceManager.GetString("Fileformat", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dateiname:.
        '''</summary>
        Friend Shared ReadOnly Property Filename() As String
            Get
                Return ResourceManager.GetString("Filename", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dateizusammenfassung.
        '''</summary>
        Friend Shared ReadOnly Property FileSummary() As String
            Get
                Return ResourceManager.GetString("FileSummary", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Höhe.
        '''</summary>
        Friend Shared ReadOnly Property Height() As String
            Get
                Return ResourceManager.GetString("Height", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Falls Datei existiert:.
        '''</summary>
        Friend Shared ReadOnly Property IfFileAlreadyExists() As String
            Get
                Return ResourceManager.GetString("IfFileAlreadyExists", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Informationen.
        '''</summary>
        Friend Shared ReadOnly Property InfoButton() As String
            Get
                Return ResourceManager.GetString("InfoButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Seriennummer ungültig.
        '''</summary>
        Friend Shared ReadOnly Property KeyNotValid() As String
            Get
                Return ResourceManager.GetString("KeyNotValid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Bild freistellen.
        '''</summary>
        Friend Shared ReadOnly Property Label_CropImage() As String
            Get
                Return ResourceManager.GetString("Label_CropImage", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Links.
        '''</summary>
        Friend Shared ReadOnly Property Left() As String
            Get
                Return ResourceManager.GetString("Left", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Maximieren.
        '''</summary>
        Friend Shared ReadOnly Property MaximizeButton() As String
            Get
                Return ResourceManager.GetString("MaximizeButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Über PictureDudeIC....
        '''</summary>
        Friend Shared ReadOnly Property Menu_AboutImageUploader() As String
            Get
                Return ResourceManager.GetString("Menu_AboutImageUploader", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Jetzt Kaufen....
        '''</summary>
        Friend Shared ReadOnly Property Menu_BuyImageUploader() As String
            Get
                Return ResourceManager.GetString("Menu_BuyImageUploader", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Bearbeiten.
        '''</summary>
        Friend Shared ReadOnly Property Menu_Edit() As String
            Get
                Return ResourceManager.GetString("Menu_Edit", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Hier Lizenzschlüssel eingeben.
        '''</summary>
        Friend Shared ReadOnly Property Menu_EnterLicenseKey() As String
            Get
                Return ResourceManager.GetString("Menu_EnterLicenseKey", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Datei.
        '''</summary>
        Friend Shared ReadOnly Property Menu_File() As String
            Get
                Return ResourceManager.GetString("Menu_File", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Hilfe.
        '''</summary>
        Friend Shared ReadOnly Property Menu_Help() As String
            Get
                Return ResourceManager.GetString("Menu_Help", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ordner öffnen....
        '''</summary>
        Friend Shared ReadOnly Property Menu_OpenFolders() As String
            Get
                Return ResourceManager.GetString("Menu_OpenFolders", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dateien öffnen....
        '''</summary>
        Friend Shared ReadOnly Property Menu_OpenImages() As String
            Get
                Return ResourceManager.GetString("Menu_OpenImages", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Beenden.
        '''</summary>
        Friend Shared ReadOnly Property Menu_Quit() As String
            Get
                Return ResourceManager.GetString("Menu_Quit", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Alle Dateien entfernen.
        '''</summary>
        Friend Shared ReadOnly Property Menu_RemoveAllImages() As String
            Get
                Return ResourceManager.GetString("Menu_RemoveAllImages", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Drehen / Spiegeln.
        '''</summary>
        Friend Shared ReadOnly Property Menu_Rotate() As String
            Get
                Return ResourceManager.GetString("Menu_Rotate", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ziel.
        '''</summary>
        Friend Shared ReadOnly Property Menu_Target() As String
            Get
                Return ResourceManager.GetString("Menu_Target", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Update....
        '''</summary>
        Friend Shared ReadOnly Property Menu_Updates() As String
            Get
                Return ResourceManager.GetString("Menu_Updates", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Upgrade....
        '''</summary>
        Friend Shared ReadOnly Property Menu_Upgrade() As String
            Get
                Return ResourceManager.GetString("Menu_Upgrade", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dateien auf Facebook hochladen....
        '''</summary>
        Friend Shared ReadOnly Property Menu_UplaodFacebook() As String
            Get
                Return ResourceManager.GetString("Menu_UplaodFacebook", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Hochladen.
        '''</summary>
        Friend Shared ReadOnly Property Menu_Upload() As String
            Get
                Return ResourceManager.GetString("Menu_Upload", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Wasserzeichen.
        '''</summary>
        Friend Shared ReadOnly Property Menu_Watermark() As String
            Get
                Return ResourceManager.GetString("Menu_Watermark", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Minimieren.
        '''</summary>
        Friend Shared ReadOnly Property MinimizeButton() As String
            Get
                Return ResourceManager.GetString("MinimizeButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Keine Datei ausgewählt.
        '''</summary>
        Friend Shared ReadOnly Property NoFilesSelected() As String
            Get
                Return ResourceManager.GetString("NoFilesSelected", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Es sind keine Bilder geöffnet..
        '''</summary>
        Friend Shared ReadOnly Property NoImagesLoaded() As String
            Get
                Return ResourceManager.GetString("NoImagesLoaded", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Kein Zielordner ausgewählt.
        '''</summary>
        Friend Shared ReadOnly Property NoTargetfolderSelected() As String
            Get
                Return ResourceManager.GetString("NoTargetfolderSelected", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ok.
        '''</summary>
        Friend Shared ReadOnly Property OkeyButton() As String
            Get
                Return ResourceManager.GetString("OkeyButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Überschreiben.
        '''</summary>
        Friend Shared ReadOnly Property Overwrite() As String
            Get
                Return ResourceManager.GetString("Overwrite", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Prozent.
        '''</summary>
        Friend Shared ReadOnly Property Percent() As String
            Get
                Return ResourceManager.GetString("Percent", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Punkt.
        '''</summary>
        Friend Shared ReadOnly Property Point() As String
            Get
                Return ResourceManager.GetString("Point", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Profilname.
        '''</summary>
        Friend Shared ReadOnly Property ProfileNameNode() As String
            Get
                Return ResourceManager.GetString("ProfileNameNode", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Qualität:.
        '''</summary>
        Friend Shared ReadOnly Property Quality() As String
            Get
                Return ResourceManager.GetString("Quality", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Seitenverhältnis :.
        '''</summary>
        Friend Shared ReadOnly Property Ratio() As String
            Get
                Return ResourceManager.GetString("Ratio", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Umbenennen.
        '''</summary>
        Friend Shared ReadOnly Property Rename() As String
            Get
                Return ResourceManager.GetString("Rename", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Auflösung:.
        '''</summary>
        Friend Shared ReadOnly Property Resolution() As String
            Get
                Return ResourceManager.GetString("Resolution", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Rechts.
        '''</summary>
        Friend Shared ReadOnly Property Right() As String
            Get
                Return ResourceManager.GetString("Right", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Als Profil speichern.
        '''</summary>
        Friend Shared ReadOnly Property SaveButton() As String
            Get
                Return ResourceManager.GetString("SaveButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Konvertiere...
        '''</summary>
        Friend Shared ReadOnly Property SelectFilesToConvert() As String
            Get
                Return ResourceManager.GetString("SelectFilesToConvert", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Einstellungen.
        '''</summary>
        Friend Shared ReadOnly Property SettingsButton() As String
            Get
                Return ResourceManager.GetString("SettingsButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Unterstützte Dateiformate|*.bmp;*.jpg;…, an open-file dialog filter.
        '''</summary>
        Friend Shared ReadOnly Property SupportedFileFormats() As String
            Get
                Return ResourceManager.GetString("SupportedFileFormats", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Dateiname:.
        '''</summary>
        Friend Shared ReadOnly Property Targetfilename() As String
            Get
                Return ResourceManager.GetString("Targetfilename", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ordnername:.
        '''</summary>
        Friend Shared ReadOnly Property Targetfolder() As String
            Get
                Return ResourceManager.GetString("Targetfolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Oben.
        '''</summary>
        Friend Shared ReadOnly Property Top() As String
            Get
                Return ResourceManager.GetString("Top", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Rückgängig.
        '''</summary>
        Friend Shared ReadOnly Property UndoButton() As String
            Get
                Return ResourceManager.GetString("UndoButton", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Die ausgewählte Datei wurde auf der Festplatte nicht gefunden..
        '''</summary>
        Friend Shared ReadOnly Property Warning_ImageNotFound() As String
            Get
                Return ResourceManager.GetString("Warning_ImageNotFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Breite.
        '''</summary>
        Friend Shared ReadOnly Property Width() As String
            Get
                Return ResourceManager.GetString("Width", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
