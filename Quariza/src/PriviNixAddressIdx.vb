''' <summary>
''' A pair of linked lists: a province list (Address1) and a list of that province's districts
''' (Address2), whose entries carry AddressIdx codes. The host reads and sets the choice through
''' fnSetAddressIdx, fnSetAddress1 and fnSetAddress2. Two flags decide whether the nationwide and
''' province-wide entries are offered.
''' </summary>
Public Class PriviNixAddressIdx
   ''' <summary>
   ''' The fixed region table, built in code. It stays Nothing until fnCreateDB runs, either from
   ''' Load or from a property setter that needs it first.
   ''' </summary>
   Private dtAddress As DataTable

   ''' <summary>
   ''' The province selected after every rebuild of the province list. fnSetAddress1 replaces it.
   ''' </summary>
   Private strDefAddress1 As String = ""

   ''' <summary>
   ''' True offers 전국 at the top of the province list.
   ''' </summary>
   Private blnAddress1AllTF As Boolean = True
   ''' <summary>
   ''' True offers each province's own row as 전지역 at the top of its district list.
   ''' </summary>
   Private blnAddress2AllTF As Boolean = True
   ''' <summary>
   ''' Stays False until Load. Until then, province changes do not rebuild the district list.
   ''' </summary>
   Private blnLoadTF As Boolean = False

   ''' <summary>
   ''' Each province block starts with one province-wide row. In that row Address2 repeats the
   ''' short province name and SidoTF is 1. The block then continues with district rows whose
   ''' SidoTF is 0. Row order and code order do not matter, because every list is sorted by name.
   ''' What matters is that AddressIdx values are unique and that no district shares its province's
   ''' name.
   ''' </summary>
   Private Sub fnCreateDB()
       ' Each call starts from a new table. A second call replaces the first table instead of
       ' adding rows to it.
       dtAddress = New DataTable
       ' If something fails part way, the table keeps the rows added so far, and the exception
       ' does not reach the caller.
       Try
           ' The code that the host reads and sets. It must be unique, because lookups by code
           ' take the first match.
           dtAddress.Columns.Add("AddressIdx", GetType(Integer))
           ' Address1 is the short province name and the key that ties a province's rows together.
           ' The province list takes its distinct values, fnSetComboAddress2 filters on it, and
           ' fnSetAddress1 works with it. Every row of one province must carry identical text
           ' here. A variant spelling would sort as a name of its own and appear as an extra
           ' province holding only the rows that use it.
           dtAddress.Columns.Add("Address1", GetType(String))
           ' Address1Full holds the long province name. The lists and lookups in this class work
           ' on Address1, so passing the long form, such as 강원도, to fnSetAddress1 matches no
           ' province entry.
           dtAddress.Columns.Add("Address1Full", GetType(String))
           ' Address2 is the district name. It is the sort key of the district list, the shown
           ' text of each district entry, and the lookup key of fnSetAddress2. A district row must
           ' not reuse its province's Address1 text, because equal text is what marks the
           ' province-wide row. 제주시 under 제주 differs from 제주 by one syllable, so it counts as a
           ' district.
           dtAddress.Columns.Add("Address2", GetType(String))
           ' The list-building code recognises the province-wide row by Address2 equal to
           ' Address1, not by this flag. New rows must keep the two in agreement.
           dtAddress.Columns.Add("SidoTF", GetType(Integer))
           ' LargeTF is 1 in the blocks of 광주, 대구, 대전, 부산, 서울, 세종, 울산, 인천 and 제주. It is 0 in the
           ' blocks of 강원, 경기, 경남, 경북, 전남, 전북, 충남 and 충북. The list filters and lookups in this
           ' class select rows by Address1, Address2 and AddressIdx.
           dtAddress.Columns.Add("LargeTF", GetType(Integer))
           ' VisibleTF is 1 on every province-wide row and on the district rows of blocks whose
           ' LargeTF is 0. It is 0 on the district rows of blocks whose LargeTF is 1. A new row
           ' should follow the pattern of its block.
           dtAddress.Columns.Add("VisibleTF", GetType(Integer))

           ' One DataRow variable is reused for all rows. Each block calls NewRow again before
           ' writing. After Rows.Add the variable still points at the row now in the table, so
           ' writing to it without a fresh NewRow would change that row instead of starting
           ' another.
           Dim datarow As DataRow

           ' NewRow returns a detached row with the seven columns defined above, and the row joins
           ' the table only at Rows.Add. Every block sets all seven columns, so no cell is left
           ' DBNull for the string comparisons in the list builders to meet.
           datarow = dtAddress.NewRow
           ' Code 1 is 강원's province-wide code. With 강원 and its 전지역 chosen, fnSetAddressIdx reads
           ' 1. Setting fnSetAddressIdx to 1 finds this row, takes 강원 from it, and hands 강원 and
           ' then 1 to DF.fnSetComboIdx.
           datarow("AddressIdx") = 1
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           ' Address2 repeats Address1, which marks this as 강원's province-wide row. The district
           ' list shows it as 전지역 with code 1.
           datarow("Address2") = "강원"
           ' SidoTF 1 here agrees with Address2 being equal to Address1. The class keeps that same
           ' pair on each of the 17 province-wide rows.
           datarow("SidoTF") = 1
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           ' Nothing in the column definitions rejects a repeated AddressIdx or a repeated
           ' district name, so Rows.Add accepts either. Uniqueness rests on the values written in
           ' these blocks.
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 2
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           ' Sorted by Address2, 강릉시 comes before the row named 강원, because the second syllable 릉
           ' precedes 원. In 강원's district loop the province-wide row therefore arrives second,
           ' after 강릉시 has been added. The Insert at position 0 is what still puts 전지역 on top.
           datarow("Address2") = "강릉시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 3
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           ' 고성군 also appears under 경남 with code 68. Lookups by code are unaffected, since 3 and
           ' 68 each lead to one row and one province. Only fnSetAddress2, which works by name,
           ' has to choose between the two.
           datarow("Address2") = "고성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 4
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "동해시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 5
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "삼척시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 6
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "속초시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 7
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "양구군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 8
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "양양군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 9
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "영월군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 10
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "원주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 11
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "인제군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 12
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "정선군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 13
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "철원군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 14
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "춘천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 15
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "태백시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 16
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "평창군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 17
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "홍천군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 18
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           datarow("Address2") = "화천군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 19
           datarow("Address1") = "강원"
           datarow("Address1Full") = "강원도"
           ' 횡성군, code 19, closes the 강원 block. 강원 has 18 district rows, codes 2 to 19. With
           ' blnAddress2AllTF True its district list holds 19 entries: 전지역 with 1, followed by the
           ' districts in name order.
           datarow("Address2") = "횡성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 20
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           ' This is 경기's province-wide row, code 20. Sorted by Address2 the block runs 가평군, 경기,
           ' 고양시. 가 precedes 경, and 경 precedes 고 because the vowel ㅕ comes before ㅗ. The province
           ' row is therefore met second and is moved to the top by the Insert.
           datarow("Address2") = "경기"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 21
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "가평군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 22
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "고양시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           ' Codes skip values, here from 22 to 25. Lookups go by value and never by position, so
           ' gaps are harmless. A new row needs a code not already used.
           datarow("AddressIdx") = 25
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "과천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 26
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "광명시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 27
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           ' 광주시 belongs to 경기 and is distinct from the province 광주. Suppose fnSetAddress2 is
           ' given 광주 while 경기 is selected. It finds no row with Address1 경기 and Address2 광주, so
           ' the table-wide search runs. The only match there is the 광주 province-wide row, which
           ' gives 광주 and code 113.
           datarow("Address2") = "광주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 28
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "구리시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 29
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "군포시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 30
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "김포시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 31
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "남양주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 32
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "동두천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 33
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "부천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           ' Code 36 follows 33, and codes 39, 43, 46, 49 and 57 in this block also skip values.
           ' Setting fnSetAddressIdx to a missing code such as 34 finds no row. strAddress1 stays
           ' empty, so the setter passes the same empty text the 전국 entry carries, followed by 34.
           datarow("AddressIdx") = 36
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "성남시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 39
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "수원시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 43
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "시흥시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 44
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "안산시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 46
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "안성시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 47
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "안양시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 49
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "양주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 50
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "양평군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 51
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "여주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 52
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "연천군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 53
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "오산시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 54
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "용인시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 57
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "의왕시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 58
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "의정부시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 59
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "이천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 60
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "파주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 61
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "평택시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 62
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "포천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 63
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "하남시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 64
           datarow("Address1") = "경기"
           datarow("Address1Full") = "경기도"
           datarow("Address2") = "화성시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           ' 화성시, code 64, is the last of 경기's 31 district rows. That makes 경기's district list the
           ' longest in the table, with 32 entries once 전지역 is included.
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 65
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           ' This is 경남's province-wide row, code 65. In name order it comes after 거제시 and 거창군,
           ' since 거 precedes 경, and before 고성군. The Insert lifts it from third place to the top.
           datarow("Address2") = "경남"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 66
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "거제시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 67
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "거창군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 68
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           ' Within 경남 this is the only row named 고성군. Choosing 경남 lists it with 68. When
           ' fnSetAddress2 is given 고성군 while 경남 is selected, the first search stops at this row.
           datarow("Address2") = "고성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 69
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "김해시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 70
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "남해군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 71
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "밀양시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 72
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "사천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 73
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "산청군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 74
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "양산시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 75
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "의령군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 76
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "진주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 77
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "창녕군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 78
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "창원시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           ' Code 83 follows 78, so 79 to 82 have no rows. 경남 has 18 districts, coded 66 to 78 and
           ' 83 to 87.
           datarow("AddressIdx") = 83
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "통영시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 84
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "하동군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 85
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "함안군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 86
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "함양군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 87
           datarow("Address1") = "경남"
           datarow("Address1Full") = "경상남도"
           datarow("Address2") = "합천군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 88
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           ' This is 경북's province-wide row, code 88. The name 경북 sorts before every district of
           ' the block, 경산시 first among them, because 북 precedes 산. The row therefore arrives
           ' first, and Insert at position 0 on the still empty list has the same effect as Add.
           datarow("Address2") = "경북"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 89
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "경산시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 90
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "경주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 91
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "고령군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 92
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "구미시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 93
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "군위군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 94
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "김천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 95
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "문경시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 96
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "봉화군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 97
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "상주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 98
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "성주군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 99
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "안동시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 100
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "영덕군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 101
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "영양군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 102
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "영주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 103
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "영천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 104
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "예천군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 105
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "울릉군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 106
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "울진군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 107
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "의성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 108
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "청도군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 109
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "청송군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 110
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "칠곡군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 111
           datarow("Address1") = "경북"
           datarow("Address1Full") = "경상북도"
           datarow("Address2") = "포항시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           ' Code 113 follows 111, and no row uses 112. 광주 begins the first block whose rows carry
           ' LargeTF 1.
           datarow("AddressIdx") = 113
           datarow("Address1") = "광주"
           datarow("Address1Full") = "광주광역시"
           datarow("Address2") = "광주"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 114
           datarow("Address1") = "광주"
           datarow("Address1Full") = "광주광역시"
           datarow("Address2") = "광산구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           ' fnSetComboAddress2 selects 광주's rows by Address1 alone. This row and the other 광주
           ' districts are therefore listed even though their VisibleTF is 0.
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 115
           datarow("Address1") = "광주"
           datarow("Address1Full") = "광주광역시"
           ' 남구 repeats across blocks, with codes 115 in 광주, 120 in 대구, 138 in 부산, 178 in 울산 and
           ' 186 in 인천. Given 남구 with 대구 selected, fnSetAddress2 resolves to 120 in its first
           ' search. With 서울 selected, which has no 남구, it falls through to the table-wide search.
           datarow("Address2") = "남구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 116
           datarow("Address1") = "광주"
           datarow("Address1Full") = "광주광역시"
           ' 동구 exists in six blocks: 116 in 광주, 123 in 대구, 130 in 대전, 139 in 부산, 179 in 울산 and
           ' 188 in 인천. The district filter always includes Address1, so each province's list
           ' shows only its own 동구 with its own code.
           datarow("Address2") = "동구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 117
           datarow("Address1") = "광주"
           datarow("Address1Full") = "광주광역시"
           ' 북구 has rows in 광주 (117), 대구 (124), 부산 (142) and 울산 (180). 서구 has rows in 광주 (118), 대구
           ' (125), 대전 (131), 부산 (145) and 인천 (190). Each pair of province and name occurs once,
           ' which is why fnSetAddress2's first search can stop at one match.
           datarow("Address2") = "북구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 118
           datarow("Address1") = "광주"
           datarow("Address1Full") = "광주광역시"
           datarow("Address2") = "서구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 119
           datarow("Address1") = "대구"
           datarow("Address1Full") = "대구광역시"
           ' This is 대구's province-wide row, code 119. The block sorts as 남구, 달서구, 달성군, 대구, 동구,
           ' because 달 precedes 대 (the vowel ㅏ comes before ㅐ). 대구 is thus the fourth row met and
           ' is moved to position 0.
           datarow("Address2") = "대구"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 120
           datarow("Address1") = "대구"
           datarow("Address1Full") = "대구광역시"
           datarow("Address2") = "남구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 121
           datarow("Address1") = "대구"
           datarow("Address1Full") = "대구광역시"
           datarow("Address2") = "달서구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 122
           datarow("Address1") = "대구"
           datarow("Address1Full") = "대구광역시"
           ' 달성군 is handled like any other 대구 district. In name order it falls between 달서구 and 대구,
           ' since 서 precedes 성.
           datarow("Address2") = "달성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 123
           datarow("Address1") = "대구"
           datarow("Address1Full") = "대구광역시"
           datarow("Address2") = "동구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 124
           datarow("Address1") = "대구"
           datarow("Address1Full") = "대구광역시"
           datarow("Address2") = "북구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 125
           datarow("Address1") = "대구"
           datarow("Address1Full") = "대구광역시"
           datarow("Address2") = "서구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 126
           datarow("Address1") = "대구"
           datarow("Address1Full") = "대구광역시"
           datarow("Address2") = "수성구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 127
           datarow("Address1") = "대구"
           datarow("Address1Full") = "대구광역시"
           datarow("Address2") = "중구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 128
           datarow("Address1") = "대전"
           datarow("Address1Full") = "대전광역시"
           ' This is 대전's province-wide row, code 128. 대덕구 sorts before it because 덕 precedes 전,
           ' so this row is the second one met.
           datarow("Address2") = "대전"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 129
           datarow("Address1") = "대전"
           datarow("Address1Full") = "대전광역시"
           datarow("Address2") = "대덕구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 130
           datarow("Address1") = "대전"
           datarow("Address1Full") = "대전광역시"
           datarow("Address2") = "동구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 131
           datarow("Address1") = "대전"
           datarow("Address1Full") = "대전광역시"
           datarow("Address2") = "서구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 132
           datarow("Address1") = "대전"
           datarow("Address1Full") = "대전광역시"
           datarow("Address2") = "유성구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 133
           datarow("Address1") = "대전"
           datarow("Address1Full") = "대전광역시"
           datarow("Address2") = "중구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 134
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           ' This is 부산's province-wide row, code 134. A shorter name sorts before a longer one
           ' that begins with it, so 부산 comes right before 부산진구 and after 강서구 through 동래구. The
           ' Insert lifts it from the middle of 부산's 17 rows to the top.
           datarow("Address2") = "부산"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 135
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           ' 강서구 is code 135 here and 155 under 서울. The province tells the two apart. The district
           ' list for 부산 is filtered on Address1 부산, so only 135 can appear in it.
           datarow("Address2") = "강서구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 136
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "금정구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 137
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "기장군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 138
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "남구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 139
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "동구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 140
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "동래구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 141
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           ' 부산진구 begins with the province name but is not equal to it. Both the 세종 test and the
           ' equality test therefore treat it as an ordinary district with code 141.
           datarow("Address2") = "부산진구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 142
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "북구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 143
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "사상구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 144
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "사하구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 145
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "서구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 146
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "수영구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 147
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "연제구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 148
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "영도구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 149
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "중구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 150
           datarow("Address1") = "부산"
           datarow("Address1Full") = "부산광역시"
           datarow("Address2") = "해운대구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 151
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           ' This is 서울's province-wide row, code 151. Sorted by Address2, 서대문구 precedes 서울 (대
           ' before 울) and 서초구 follows it (울 before 초). The row therefore arrives deep in the list
           ' and is moved to the top by the Insert.
           datarow("Address2") = "서울"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 152
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           ' 강남구 is 서울's first district by name. With blnAddress2AllTF False, 서울's list starts
           ' here and fnSetComboAddress2 leaves index 0 on it. fnSetAddressIdx then reads 152
           ' rather than 151.
           datarow("Address2") = "강남구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 153
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "강동구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 154
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "강북구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 155
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "강서구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 156
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "관악구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 157
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "광진구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 158
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "구로구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 159
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "금천구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 160
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "노원구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 161
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "도봉구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 162
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "동대문구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 163
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "동작구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 164
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "마포구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 165
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "서대문구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 166
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "서초구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 167
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "성동구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 168
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "성북구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 169
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "송파구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 170
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "양천구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 171
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "영등포구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 172
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "용산구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 173
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "은평구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 174
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "종로구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 175
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           ' 중구 rows exist under codes 127 (대구), 133 (대전), 149 (부산), 175 (서울), 182 (울산) and 193
           ' (인천). A code picks one of them directly, while a bare name needs the selected
           ' province to decide.
           datarow("Address2") = "중구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 176
           datarow("Address1") = "서울"
           datarow("Address1Full") = "서울특별시"
           datarow("Address2") = "중랑구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           ' 세종 has no district rows, only this one. fnSetComboAddress2 handles it specially so
           ' that it still appears in its own list.
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 177
           datarow("Address1") = "세종"
           datarow("Address1Full") = "세종특별자치시"
           ' 세종 sits between 서울 and 울산 in the sorted province list. Its district list always holds
           ' this one row as an ordinary entry with 177, whatever blnAddress2AllTF says.
           ' fnSetAddress2 given 세종 reaches this row by either search, since no other row has that
           ' Address2.
           datarow("Address2") = "세종"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           ' 울산's province row uses code 267 and is added before its districts 178 to 182.
           ' Neither the code sequence nor the row position affects the lists, which sort by
           ' name.
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 267
           datarow("Address1") = "울산"
           datarow("Address1Full") = "울산광역시"
           datarow("Address2") = "울산"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 178
           datarow("Address1") = "울산"
           datarow("Address1Full") = "울산광역시"
           datarow("Address2") = "남구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 179
           datarow("Address1") = "울산"
           datarow("Address1Full") = "울산광역시"
           datarow("Address2") = "동구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 180
           datarow("Address1") = "울산"
           datarow("Address1Full") = "울산광역시"
           datarow("Address2") = "북구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 181
           datarow("Address1") = "울산"
           datarow("Address1Full") = "울산광역시"
           ' 울주군 sorts after 울산, since 산 precedes 주. Before the Insert, 울산's rows therefore arrive
           ' as 남구, 동구, 북구, 울산, 울주군, 중구.
           datarow("Address2") = "울주군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 182
           datarow("Address1") = "울산"
           datarow("Address1Full") = "울산광역시"
           datarow("Address2") = "중구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 183
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           ' This is 인천's province-wide row, code 183. Its name sorts after 옹진군 (ㅗ comes before ㅣ)
           ' and before 중구. It is met near the end of the block and moved to position 0.
           datarow("Address2") = "인천"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 184
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "강화군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 185
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "계양구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 186
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "남구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 187
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "남동구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 188
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "동구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 189
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "부평구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 190
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "서구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 191
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "연수구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 192
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "옹진군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 193
           datarow("Address1") = "인천"
           datarow("Address1Full") = "인천광역시"
           datarow("Address2") = "중구"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 194
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           ' This is 전남's province-wide row, code 194. It sorts between 장흥군 and 진도군, because 장
           ' precedes 전 and 전 precedes 진. 전남 has 22 district rows, coded 195 to 216.
           datarow("Address2") = "전남"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 195
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "강진군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 196
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "고흥군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 197
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "곡성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 198
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "광양시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 199
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "구례군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 200
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "나주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 201
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "담양군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 202
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "목포시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 203
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "무안군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 204
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "보성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 205
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "순천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 206
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "신안군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 207
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "여수시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 208
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "영광군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 209
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "영암군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 210
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "완도군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 211
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "장성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 212
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "장흥군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 213
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "진도군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 214
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "함평군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 215
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "해남군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 216
           datarow("Address1") = "전남"
           datarow("Address1Full") = "전라남도"
           datarow("Address2") = "화순군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 217
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           ' This is 전북's province-wide row, code 217. It sorts after 장수군 and before 전주시, because
           ' 북 precedes 주 in the second syllable.
           datarow("Address2") = "전북"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 218
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "고창군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 219
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "군산시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 220
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "김제시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 221
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "남원시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 222
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "무주군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 223
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "부안군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 224
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "순창군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 225
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "완주군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 226
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "익산시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 227
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "임실군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 228
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "장수군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 229
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "전주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           ' Code 231 follows 229, and no row uses 230. 전북 has 14 districts.
           datarow("AddressIdx") = 231
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "정읍시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 232
           datarow("Address1") = "전북"
           datarow("Address1Full") = "전라북도"
           datarow("Address2") = "진안군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 233
           datarow("Address1") = "제주"
           datarow("Address1Full") = "제주특별자치도"
           ' This is 제주's province-wide row, code 233. Because 제주 is a prefix of 제주시, it sorts
           ' right after 서귀포시 and before 제주시. 제주's list reads 전지역 with 233, 서귀포시 with 234 and 제주시
           ' with 235. fnSetAddress2 given 제주 resolves to this row, not to 제주시.
           datarow("Address2") = "제주"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 234
           datarow("Address1") = "제주"
           datarow("Address1Full") = "제주특별자치도"
           datarow("Address2") = "서귀포시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 235
           datarow("Address1") = "제주"
           datarow("Address1Full") = "제주특별자치도"
           datarow("Address2") = "제주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 1
           datarow("VisibleTF") = 0
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 236
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           ' This is 충남's province-wide row, code 236. Fifteen district rows follow, coded 237 to
           ' 248 and 250 to 252.
           datarow("Address2") = "충남"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 237
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "계룡시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 238
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "공주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 239
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "금산군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 240
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "논산시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 241
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "당진시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 242
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "보령시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 243
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "부여군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 244
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "서산시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 245
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "서천군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 246
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "아산시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 247
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "예산군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 248
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "천안시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           ' Code 250 follows 248, and no row uses 249.
           datarow("AddressIdx") = 250
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "청양군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 251
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "태안군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 252
           datarow("Address1") = "충남"
           datarow("Address1Full") = "충청남도"
           datarow("Address2") = "홍성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 253
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "충북"
           datarow("SidoTF") = 1
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 254
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "괴산군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 255
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "단양군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 256
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "보은군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 257
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "영동군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 258
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "옥천군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 259
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "음성군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 260
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "제천시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 261
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "증평군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 262
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "진천군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 263
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "청원군"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           datarow("AddressIdx") = 264
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           ' 청원군 (263) and 청주시 (264) share their first syllable and sort next to each other. 충북
           ' sorts after both and before 충주시, since 청 precedes 충 and 북 precedes 주.
           datarow("Address2") = "청주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)
           datarow = dtAddress.NewRow
           ' Code 266 follows 264, and no row uses 265. This is the last row added, making 246
           ' rows in all. The highest code present is 267 on 울산's province row, so a new row needs
           ' 268 or a value left free in the gaps.
           datarow("AddressIdx") = 266
           datarow("Address1") = "충북"
           datarow("Address1Full") = "충청북도"
           datarow("Address2") = "충주시"
           datarow("SidoTF") = 0
           datarow("LargeTF") = 0
           datarow("VisibleTF") = 1
           dtAddress.Rows.Add(datarow)

       Catch ex As Exception
       Finally
       End Try
   End Sub

   ''' <summary>
   ''' Rebuilds the province list from the table, one entry per distinct Address1 in name order,
   ''' with 전국 first when blnAddress1AllTF is True.
   ''' </summary>
   Private Sub fnSetComboAddress1()
       ' strAddress1 starts empty, and no row has an empty Address1. 강원, the first name in sort
       ' order, therefore always differs from it and becomes the first province entry after 전국.
       Dim strAddress1 As String = ""
       Try
           ' Property setters can run before Load, for example fnSetAddress1AllTF set during the
           ' host's own setup. So the table is built here on demand when it does not exist yet.
           If dtAddress Is Nothing Then fnCreateDB()

           ' The list is rebuilt from scratch each time, so repeated calls never duplicate
           ' entries.
           cboAddress1.Items.Clear()
           ' The 전국 entry carries an empty string, while each province entry carries its own
           ' name. fnSetComboAddress2 treats the empty value as the nationwide case.
           If blnAddress1AllTF Then cboAddress1.Items.Add(New MyCode("전국", ""))
           ' The filter 1=1 matches every row. Sorting by Address1 brings each province's rows
           ' together, and the comparison below relies on that to add each name once. The table
           ' yields 17 province names, so the list holds 18 entries when 전국 is included.
           For Each datarow As DataRow In dtAddress.Select("1=1", "Address1")
               ' This only compares with the previous name, so it depends on the sort above. The
               ' cell comes back as Object and is compared with, and assigned to, a String
               ' without a cast, which needs Option Strict Off.
               If strAddress1 <> datarow("Address1") Then
                   ' The name just listed becomes the comparison value. The remaining rows of that
                   ' province, 18 more for 강원, are passed over until 경기 appears.
                   strAddress1 = datarow("Address1")
                   ' The name serves as both the shown text and the value of the entry.
                   ' fnSetComboAddress2 reads the province back from this list and places it in
                   ' its Address1 filter, so the value must stay identical to the stored Address1
                   ' text.
                   cboAddress1.Items.Add(New MyCode(strAddress1, strAddress1))
               End If
           Next
           ' strDefAddress1 is reselected after every rebuild. It starts as the 전국 entry's empty value and follows
           ' whatever fnSetAddress1 last stored, so turning fnSetAddress1AllTF on or off keeps
           ' the host's province.
           DF.fnSetComboIdx(cboAddress1, strDefAddress1, 0)
       Catch ex As Exception
       Finally
       End Try
   End Sub

   ''' <summary>
   ''' Rebuilds the district list for the selected province. 전지역 stands for either the whole
   ''' country (code 0) or the whole province (the province's code).
   ''' </summary>
   Private Sub fnSetComboAddress2()
       ' This stays empty unless the province list has a selection. The empty value sends
       ' fnSetComboAddress2 down the nationwide branch.
       Dim strAddress1 As String = ""
       ' This starts empty, and no row has an empty Address2, so the first district row of a
       ' province is never mistaken for a repeat.
       Dim strAddress2 As String = ""

       ' SelectedIndex is checked before reading the province. Before Load, or with an empty
       ' province list, strAddress1 stays empty and the nationwide branch is taken. That branch
       ' never touches dtAddress.
       If cboAddress1.SelectedIndex >= 0 Then strAddress1 = DF.fnComboData(cboAddress1, 0)

       ' The province read above sits outside this Try. Only the steps from here on are caught and
       ' reported through MsgBox.
       Try
           ' Clearing drops the previous province's districts along with the selection.
           ' SelectedIndex stays at -1 until it is set below.
           cboAddressIdx.Items.Clear()

           ' An empty strAddress1 covers two cases: no province selected, and the 전국 entry, whose
           ' value is the empty string. Either way the only entry is 전지역 with code 0, and it
           ' is selected on this path.
           If strAddress1.Length = 0 Then
               ' The nationwide entry carries 0, a code no table row uses, since codes start at 1.
               ' That keeps 0 unambiguous when fnSetAddressIdx reads it, and the fnSetAddressIdx
               ' setter also treats 0 as the nationwide case.
               cboAddressIdx.Items.Add(New MyCode("전지역", 0))
               ' This path always leaves a selection. After 전국 is chosen, fnSetAddressIdx
               ' therefore reads 0 rather than -1.
               cboAddressIdx.SelectedIndex = 0
           Else
               ' The filter keeps one province and sorts by district name, so entries appear in
               ' name order whatever the table or code order is. The province name goes between
               ' single quotes in the filter expression, so it must match the stored Address1
               ' text exactly.
               For Each datarow As DataRow In dtAddress.Select("Address1='" & strAddress1 & "'", "Address2")
                   ' A name equal to the one just handled is skipped. Because of the sort, only
                   ' the first row of any repeated district name within one province would be
                   ' listed.
                   If strAddress2 <> datarow("Address2") Then
                       ' strAddress2 is updated before the flag tests. A name is remembered even
                       ' when its row is left out of the list, as the province-wide row is when
                       ' blnAddress2AllTF is False.
                       strAddress2 = datarow("Address2")
                       ' 세종 has only one row, its province-wide row, where Address2 equals
                       ' Address1. Without the 세종 test, that row would become the 전지역 entry. If
                       ' blnAddress2AllTF were False it would be dropped instead, leaving the
                       ' district list empty. With the test, 세종 is listed as an ordinary entry
                       ' carrying code 177. For every other province, a row whose Address2
                       ' differs from Address1 is a district and is always listed. The row whose
                       ' Address2 equals Address1 is the province-wide row, and it is listed only
                       ' while blnAddress2AllTF is True.
                       If strAddress1 = "세종" Or strAddress1 <> strAddress2 Or blnAddress2AllTF = True Then
                           ' This repeats the district part of the outer test to decide between
                           ' appending the row by name and putting it on top as 전지역. Keep the two
                           ' conditions in step when changing either one.
                           If strAddress1 = "세종" Or strAddress1 <> strAddress2 Then
                               ' The code comes straight from the AddressIdx cell, and Address1
                               ' goes in as the third argument. For 광산구 under 광주 the entry carries
                               ' 114, which fnSetAddressIdx later reads back.
                               cboAddressIdx.Items.Add(New MyCode(strAddress2, datarow("AddressIdx"), datarow("Address1")))
                           Else
                               ' The province-wide row is shown as 전지역 and carries the province's
                               ' own code. For example, 서울 gives 전지역 with 151, followed by its 25
                               ' districts with codes 152 to 176. Insert at position 0 is needed
                               ' because the rows arrive sorted by Address2, and the province
                               ' name can sort between district names. For 울산 the row named 울산
                               ' comes after 남구, 동구 and 북구, so a plain Add would bury 전지역 in the
                               ' middle of the list.
                               cboAddressIdx.Items.Insert(0, New MyCode("전지역", datarow("AddressIdx"), datarow("Address1")))
                           End If
                       End If
                   End If
               Next

               ' Index 0 is 전지역 when the province-wide row was included. Otherwise it is the
               ' first district by name, for example 강릉시 for 강원 while blnAddress2AllTF is False.
               ' If the list ends up empty, nothing is selected and fnSetAddressIdx reads -1.
               If cboAddressIdx.Items.Count = 0 Then
               ElseIf cboAddressIdx.Items.Count > 0 Then
                   ' Count is never negative, so this branch covers every non-empty list. With
                   ' blnAddress2AllTF True, every province but 세종 starts on 전지역, so
                   ' fnSetAddressIdx reads the province code, such as 128 for 대전. 세종 starts on its
                   ' single entry with 177.
                   cboAddressIdx.SelectedIndex = 0
               End If
           End If
       Catch ex As Exception
           ' Errors while building the district list are shown to the user instead of reaching
           ' the caller. The list keeps whatever entries were added before the failure.
           MsgBox(ex.Message)
       Finally
       End Try
   End Sub

   ''' <summary>
   ''' The order is table, then flag, then province list, which in turn drives the district list.
   ''' </summary>
   Private Sub PriviNixAddressIdx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
       ' The table is built unconditionally here. Any table a property setter built earlier is
       ' replaced by an identical one.
       fnCreateDB()
       ' This flag must be set before the province list is filled. A selection change raised
       ' while filling it then reaches fnSetComboAddress2 and builds the districts. If the two
       ' steps were swapped, the district list would stay empty until the user changes the
       ' province.
       blnLoadTF = True
       ' With the default flags and strDefAddress1 still empty, this fills 전국 and the 17 names, 18
       ' entries in all. If 전국 ends up selected and the district list is built, that list holds
       ' only 전지역 with 0.
       fnSetComboAddress1()
   End Sub

   ''' <summary>
   ''' Whether the 전국 entry is offered. Setting it rebuilds the province list at once, reselects
   ''' strDefAddress1, and builds the table if it is still missing.
   ''' </summary>
   Public Property fnSetAddress1AllTF As Boolean
       Get
           ' This returns the stored flag, which reflects the last value set even before any list
           ' has been filled.
           Return blnAddress1AllTF
       End Get
       Set(value As Boolean)
           ' The value is stored before the rebuild, because fnSetComboAddress1 reads the field
           ' and not the value passed in.
           blnAddress1AllTF = value
           ' Before Load this builds the table and fills the province list. blnLoadTF is still
           ' False, so the resulting selection change does not build the district list. Load then
           ' builds the table and the province list again, using the flag as set here.
           fnSetComboAddress1()
       End Set
   End Property

   ''' <summary>
   ''' Whether each province's own row is offered as 전지역. Setting it rebuilds the district list for
   ''' the current province. When set before Load, the province list is still empty, so this only
   ''' adds 전지역 with code 0.
   ''' </summary>
   Public Property fnSetAddress2AllTF As Boolean
       Get
           ' This returns the stored flag. The district list reflects the flag only after a
           ' rebuild, which the setter below triggers at once.
           Return blnAddress2AllTF
       End Get
       Set(value As Boolean)
           ' The value is stored before the rebuild, because fnSetComboAddress2 reads the field.
           blnAddress2AllTF = value
           ' If fnSetAddress1AllTF was set earlier, the province list is already filled. In that
           ' case this builds the district list of the selected province even before Load, from
           ' the table that setter built. Only an empty province list sends it to the nationwide
           ' branch.
           fnSetComboAddress2()
       End Set
   End Property

   ''' <summary>
   ''' Every change of province rebuilds the district list. This is what keeps the district choice
   ''' inside the chosen province.
   ''' </summary>
   Private Sub cboAddress1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAddress1.SelectedIndexChanged
       ' Until Load has run, a change to the province list does not build the district list.
       ' Load's own fill of the province list does.
       If blnLoadTF = False Then Exit Sub
       ' fnSetComboAddress2 reads the newly selected province and replaces all district entries,
       ' so the previous district choice is gone after every province change.
       fnSetComboAddress2()
   End Sub

   ''' <summary>
   ''' The AddressIdx of the chosen entry. A district gives its own code, 전지역 of a province gives
   ''' the province's code (for example 20 for 경기), and the nationwide 전지역 gives 0.
   ''' </summary>
   Public Property fnSetAddressIdx As Integer
       Get
           ' -1 means nothing is selected in the district list. It is kept apart from 0, which
           ' the nationwide 전지역 entry carries.
           If cboAddressIdx.SelectedIndex < 0 Then
               ' -1 also results before Load when nothing has filled the district list, and
               ' whenever fnSetComboAddress2 leaves the list empty.
               Return -1
           Else
               ' The entry's value is the code it was built with: a district's AddressIdx, the
               ' province's code for 전지역, or 0 for the nationwide entry. That value leaves through
               ' the Integer return type.
               Return DF.fnComboData(cboAddressIdx, 0)
           End If
       End Get
       Set(value As Integer)
           ' Zero or a negative value means nationwide. Positive values are looked up in the
           ' table.
           If value > 0 Then
               ' This stays empty when no row carries the code. The empty text is then passed on
               ' as the province, the same text the 전국 entry carries.
               Dim strAddress1 As String = ""
               ' dtAddress must already exist here, since Select is called on it directly. It
               ' exists after Load or after a property setter that built it.
               For Each datarow As DataRow In dtAddress.Select("AddressIdx=" & value)
                   ' The Address1 cell is assigned to a String without a cast. For 114 this yields
                   ' 광주.
                   strAddress1 = datarow("Address1")
                   ' AddressIdx values are unique in the table, so the first match is the only
                   ' one.
                   Exit For
               Next
               ' The province goes first because the district list only ever holds the selected
               ' province's codes. For example, 155 needs 서울 in place before 155 (강서구) can be
               ' matched. Code 20 selects 경기 and then its 전지역 entry, which exists only while
               ' fnSetAddress2AllTF is True. An unknown code leaves strAddress1 empty here.
               DF.fnSetComboIdx(cboAddress1, strAddress1, 0)
               ' The district list is rebuilt only through cboAddress1_SelectedIndexChanged, which
               ' does nothing before Load. Before Load, the code is therefore passed on against
               ' whatever district entries already exist. After Load, setting 114 hands 광주 over
               ' first and then 114.
               DF.fnSetComboIdx(cboAddressIdx, value, 0)
           Else
               ' The empty string is the value the 전국 entry carries, so zero or less returns to
               ' the nationwide choice.
               DF.fnSetComboIdx(cboAddress1, "", 0)
           End If
       End Set
   End Property

   ''' <summary>
   ''' This uses the short province name stored in Address1, such as 서울, not the Address1Full form.
   ''' </summary>
   Public Property fnSetAddress1 As String
       Get
           ' An empty result means no province is selected.
           If cboAddress1.SelectedIndex < 0 Then
               ' The 전국 entry's value is also empty, so this getter gives the same result for 전국
               ' and for no selection.
               Return ""
           Else
               ' A province entry's value is its Address1 text, so this returns 서울 rather than
               ' 서울특별시.
               Return DF.fnComboData(cboAddress1, 0)
           End If
       End Get
       Set(value As String)
           ' The value is stored so that later rebuilds of the province list select it again.
           ' When set before Load, it takes effect when Load fills the list.
           strDefAddress1 = value
           ' strDefAddress1 keeps the text even when no entry carries it, for example 서울특별시, and
           ' each later rebuild passes that same text again. Only this setter changes
           ' strDefAddress1. fnSetAddressIdx and fnSetAddress2 leave it alone, so a rebuild from
           ' fnSetAddress1AllTF returns to the last value given here.
           DF.fnSetComboIdx(cboAddress1, value, 0)
       End Set
   End Property

   ''' <summary>
   ''' The district name as stored in Address2. The setter turns the name into a code and a
   ''' province.
   ''' </summary>
   Public Property fnSetAddress2 As String
       Get
           ' This reads the district list's text rather than a value from the table.
           Return cboAddressIdx.Text
       End Get
       Set(value As String)
           ' An empty name means the nationwide choice.
           If value.Length > 0 Then
               ' This holds the province found for the name. It stays empty when the name is
               ' absent from the whole table.
               Dim strAddress1 As String = ""
               ' 0 means no match so far. It can serve as the no-match marker because no row has
               ' code 0.
               Dim intAddresIdx As Integer = 0
               ' The name is looked up in the current province first because district names
               ' repeat across provinces. 고성군 is code 3 in 강원 and 68 in 경남. 중구 exists in 대구, 대전,
               ' 부산, 서울, 울산 and 인천. With 경남 selected, 고성군 resolves to 68.
               For Each datarow As DataRow In dtAddress.Select("Address1='" & DF.fnComboData(cboAddress1, 0) & "' AND Address2='" & value & "'")
                   ' The first search filters on the value read from the province list. With 전국
                   ' selected, the filter gets the empty value, and no row has an empty Address1.
                   ' The search then always falls through to the table-wide one.
                   strAddress1 = datarow("Address1")
                   ' The AddressIdx cell comes back as Object and is assigned to an Integer
                   ' without a cast, which needs Option Strict Off.
                   intAddresIdx = datarow("AddressIdx")
                   ' At most one row can match within one province, so the loop stops at the
                   ' first one.
                   Exit For
               Next
               ' If there is no match in the selected province, the first row anywhere with that
               ' name supplies both the code and its province. Among repeated names, which
               ' province wins depends on the order Select returns the rows.
               If intAddresIdx = 0 Then
                   ' The table-wide search ignores the province. For a name that occurs once, such
                   ' as 수원시, it gives 경기 and 39 whatever the province list currently shows.
                   For Each datarow As DataRow In dtAddress.Select("Address2='" & value & "'")
                       strAddress1 = datarow("Address1")
                       intAddresIdx = datarow("AddressIdx")
                       ' The loop stops at the first row Select returns. For a name found in
                       ' several provinces, only that row's province and code are used.
                       Exit For
                   Next
               End If
               ' The province goes first for the same reason as in fnSetAddressIdx: the district
               ' list holds only the chosen province's codes. If the getter's text 전지역 is passed
               ' back in, it matches no Address2, so the province passed here is empty and the
               ' code is 0.
               DF.fnSetComboIdx(cboAddress1, strAddress1, 0)
               ' intAddresIdx is still 0 when no row carries the name.
               DF.fnSetComboIdx(cboAddressIdx, intAddresIdx, 0)
           Else
               ' An empty name passes the 전국 entry's empty value, and only the province is passed.
               ' Once Load has run, the district entries follow through the province list's
               ' selection change.
               DF.fnSetComboIdx(cboAddress1, "", 0)
           End If
       End Set
   End Property

End Class
