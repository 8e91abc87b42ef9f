Partial Class Scroller
    Inherits System.Windows.Forms.Form

    Friend WithEvents UitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyChangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstellingBehoudenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstellingeWissenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WaarschuwenVoorVerbondenAkkoordenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AanToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UitToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrançaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NederlandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeutschToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnyOtherLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AanToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UitToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AndereToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerwijderMetronoomdataVanDitBestandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents AudioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrumBeatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FadeDrumOut As System.Windows.Forms.Timer
    Friend WithEvents FadeOutSpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AudioRepeat As System.Windows.Forms.Timer
    Friend WithEvents AudioPosition As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScrollAudioAndSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopRepeatingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetPauseInBetweenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeedCorrectionWhileStoppedOrAccerelatedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OffToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HuidigTempoOpslaanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlgemeneSnelheidToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandaardKleurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandaardKleurToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoekenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChordPictureMakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
