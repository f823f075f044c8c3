Partial Friend Class frmScientific
	Inherits JalreRia.frmCalculatorBase
	#Region "Windows Form Designer generated code "
	''' <summary>
	''' Every control here is declared WithEvents. Assigning a new instance to one of these fields
	''' moves any Handles-clause handlers onto that instance, and assigning Nothing detaches them.
	''' </summary>
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	''' <summary>
	''' Public on a member of a Friend class still limits access to this assembly, so only code
	''' compiled with it can read or replace these buttons.
	''' </summary>
	Public WithEvents _cmdUOp_16 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_15 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_14 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_13 As System.Windows.Forms.Button
	''' <summary>
	''' The number after the last underscore belongs to the identifier only; the language does not
	''' gather these fields into an array, so each button must be reached by its own name.
	''' </summary>
	Public WithEvents _cmdDigit_15 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_14 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_13 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_12 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_11 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_10 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_3 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_9 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_8 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_12 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_11 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_10 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_9 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_8 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_7 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_7 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_6 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_5 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_4 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_6 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_5 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_4 As System.Windows.Forms.Button
	''' <summary>
	''' Declaration order does not follow the suffixes, as with _cmdMemory_5 coming before
	''' _cmdMemory_4, so the order of these fields gives no ranking of the buttons.
	''' </summary>
	Public WithEvents _cmdMemory_5 As System.Windows.Forms.Button
	Public WithEvents cmdBackspace As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_4 As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_3 As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_2 As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_1 As System.Windows.Forms.Button
	Public WithEvents _cmdMemory_0 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_2 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_0 As System.Windows.Forms.Button
	Public WithEvents _cmdUOp_1 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_0 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_2 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_3 As System.Windows.Forms.Button
	Public WithEvents _cmdBiOp_1 As System.Windows.Forms.Button
	''' <summary>
	''' Each field holds Nothing until something assigns it a button; reading a property or calling
	''' a method through one before then throws a NullReferenceException.
	''' </summary>
	Public WithEvents cmdCE As System.Windows.Forms.Button
	Public WithEvents cmdDecimal As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_4 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_5 As System.Windows.Forms.Button
	Public WithEvents _cmdDigit_6 As System.Windows.Forms.Button
	''' <summary>
	''' Changing one of these fields swaps only the reference held here; a button already placed on
	''' the form stays in its Controls collection and on screen until it is removed from that
	''' collection.
	''' </summary>
	Public WithEvents _cmdDigit_0 As System.Windows.Forms.Button
	#End Region 
End Class
