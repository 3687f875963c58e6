''' <summary>
''' Eine Dokumentenmappe als eigenes Fenster (aus Kontakt, Ressource und DMS_Verschieben geöffnet): das Fenster aus
''' DMS_alt, auf eine Mappe gesetzt (id, LoadDMS_Details, LoadBlobToMinis, DMSKontakte); die Aufrufer klappen die
''' linke Seite (Liste und Details, SplitContainer2.Panel1) ein, wenn nur die Seiten der Mappe zu sehen sein sollen.
''' </summary>
Public Class DMS_Mappe
    Inherits DMS_alt
End Class
