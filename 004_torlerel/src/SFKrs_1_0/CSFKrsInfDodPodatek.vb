' Defines plain data holders for additional tax information, grouped as numbered positions P_ID_1
' to P_ID_11. Each position holds amounts for the RB and RP periods, and some add a user-defined
' position that can chain to sub-positions and carry a legal basis. Neither the constructors nor
' the field declarations create nested instances, so every object and string field stays Nothing
' until callers assign it.
Option Strict On
Option Explicit On
Imports torlerel.SFKrsBase
Namespace SFKrs_1_0
Public Class CSFKrsInfDodPodatek
	''' <summary>
	''' A pair of plain decimal amounts, one for RB and one for RP.
	''' </summary>
	Public Class TKwotaOkres
		Public	RB	As Decimal
		Public	RP	As Decimal
		Public Sub New()
		End Sub
	End Class
#Region "Identification"
	''' <summary>
	''' P_ID_1, P_ID_10 and P_ID_11 are plain amount pairs, P_ID_8 uses the variant without legal
	''' basis or Pozostale, and the rest use TPozycjaInformacjiDodatkowej.
	''' </summary>
	Public	P_ID_1		As TKwotaOkres
	Public	P_ID_2		As TPozycjaInformacjiDodatkowej
	Public	P_ID_3		As TPozycjaInformacjiDodatkowej
	Public	P_ID_4		As TPozycjaInformacjiDodatkowej
	Public	P_ID_5		As TPozycjaInformacjiDodatkowej
	Public	P_ID_6		As TPozycjaInformacjiDodatkowej
	Public	P_ID_7		As TPozycjaInformacjiDodatkowej
	Public	P_ID_8		As TPozycjaInformacjiDodatkowej2
	Public	P_ID_9		As TPozycjaInformacjiDodatkowej
	Public	P_ID_10		As TKwotaOkres
	Public	P_ID_11		As TKwotaOkres
	Public Class TPozycjaInformacjiDodatkowej
		Public	Kwota				As TKwotaOkresInformacjiDodatkowej
		Public	PozycjaUzytkownika	As TPozycjaUzytkownikaInformacjiDodatkowej
		Public	Pozostale			As TKwotaOkresInformacjiDodatkowej
		Public Sub New()
		End Sub
	End Class
	''' <summary>
	''' Unlike TPozycjaInformacjiDodatkowej, this has no Pozostale and its user position carries
	''' amounts without a legal basis.
	''' </summary>
	Public Class TPozycjaInformacjiDodatkowej2
		Public	Kwota				As TKwotaOkresInformacjiDodatkowej
		Public	PozycjaUzytkownika	As TKwotaOkresUzytkownikaInformacjiDodatkowej
		Public Sub New()
		End Sub
		Public Class TKwotaOkresUzytkownikaInformacjiDodatkowej
			Public	NazwaPozycji		As String
			Public	Kwoty				As TKwotaOkresInformacjiDodatkowej
			''' <summary>
			''' Points to a nested position of the same type, forming a chain that ends where
			''' Podpozycja is Nothing.
			''' </summary>
			Public	Podpozycja			As TKwotaOkresUzytkownikaInformacjiDodatkowej
			Public Sub New()
			End Sub
		End Class
	End Class
#End Region
	Public Sub New()
	End Sub
	''' <summary>
	''' Three separate amounts, A, B and C, for one period.
	''' </summary>
	Public Class TKwotaInformacjiDodatkowej
		Public	KwotaA	As Decimal
		Public	KwotaB	As Decimal
		Public	KwotaC	As Decimal
		Public Sub New()
		End Sub
	End Class
	Public Class TKwotaOkresInformacjiDodatkowej
		Public	RB			As TKwotaInformacjiDodatkowej
		Public	RP			As TKwotaInformacjiDodatkowej
		Public Sub New()
		End Sub
	End Class
	Public Class TPozycjaUzytkownikaInformacjiDodatkowej
		Public	NazwaPozycji		As String
		Public	Kwoty				As TKwotaOkresInformacjiDodatkowejZPodstawaPrawna
		''' <summary>
		''' Self-referencing like the other user position: sub-positions chain until Podpozycja is
		''' Nothing.
		''' </summary>
		Public	Podpozycja			As TPozycjaUzytkownikaInformacjiDodatkowej
		Public Sub New()
		End Sub
		Public Class TKwotaOkresInformacjiDodatkowejZPodstawaPrawna
			Public	RB			As TKwotaInformacjiDodatkowejZPodstawaPrawna
			Public	RP			As TKwotaInformacjiDodatkowejZPodstawaPrawna
			Public Sub New()
			End Sub
			''' <summary>
			''' Couples a set of three amounts with the legal basis they refer to.
			''' </summary>
			Public Class TKwotaInformacjiDodatkowejZPodstawaPrawna
				Public	Kwota			As TKwotaInformacjiDodatkowej
				Public	PodstawaPrawna	As TPodstawaPrawna
				Public Sub New()
				End Sub
			End Class
		End Class
	End Class
	''' <summary>
	''' Legal basis as four free-text parts Art, Ust, Pkt and Lit; nothing here checks their
	''' content.
	''' </summary>
	Public Class TPodstawaPrawna
		Public	Art	As String
		Public	Ust	As String
		Public	Pkt	As String
		Public	Lit	As String
		Public Sub New()
		End Sub
	End Class
End Class
End Namespace
