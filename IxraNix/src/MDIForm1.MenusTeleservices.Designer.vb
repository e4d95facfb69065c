Partial Class MDIForm1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Fonction_DMP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Fonction_INS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INS_Interroger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INS_Verifier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionPapierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimerMentionsHASToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModèleDeNonPrescriptionDAntibiotiquesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DemandeDAccordPréalableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvoyerVoletDeSynthèseMédicaleVSMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersDMPPatientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersAdresseMSSantéToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimerPourLePatientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableauDeBordDesEchangesMsSantéEtDMPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiseÀJourManuelleAnnuaireSantéToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutorisationsDMPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CréerAccèsPatientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeAutorisationsDMPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListeDesDossiersAccédésDansLesDerniersMoisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SynchroniserLesVaccinsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConsultationRechercheEprescription As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RechercheDeDossierPatientEuropéenSésaliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GestionDesMessagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NouveauMailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListeDeTravailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TracesINSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RécupérerSurLeDMPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntégrerFluxDIdentitéToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NouveauMailListeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListeDenvoiDuDMPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripChat As ToolStripSplitButton
    Friend WithEvents ToolStripQrCode As ToolStripSplitButton
    Friend WithEvents FonctionsDeTestToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreerBaseAnnuaireSanteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents MettreAJourTableVaccinsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ImprimerUnRtfToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NettoyerUnRtfToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents OuvirUnCDAToolStripMenuItem As ToolStripMenuItem
End Class
