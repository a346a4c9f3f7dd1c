' Declares the full set of storefront settings a site exposes: display switches, page HTML
' fragments, numbered navigation button slots, search, checkout, quote, net-terms and auto-ship
' options, third-party IDs, and image handling. Nearly every member is a read-write property, so a
' caller reads and changes settings by plain assignment. The few read-only members, and the
' header-video subs, are the exceptions where a value cannot be assigned directly and comes from
' the implementation or another member. IsDirty and IsLoaded sit outside the region, apart from
' the settings themselves. The two System.Drawing imports exist for the icon and logo members near
' the end.
Imports System.Drawing.Imaging
Imports System.Drawing

Public Interface IWebsiteSettings

#Region " Properties Singleton"

    ''' <summary>
    ''' Each Show flag is a plain Boolean switch; interface members carry no defaults, so the
    ''' starting value of every setting comes from the implementing class.
    ''' </summary>
    Property ShowProductMSRP As Boolean
    Property ShowProductJobber As Boolean
    Property ShowYouSave As Boolean
    Property ShowDimensions As Boolean
    Property ShowContactUs As Boolean

    ''' <summary>
    ''' Activation required means that users must wait for an Activation before allowing
    ''' to see prices or place orders
    ''' </summary>
    Property ActivationRequired As Boolean
    ''' <summary>
    ''' Text and ID settings from here on are plain Strings with no format enforced by the
    ''' interface, so any checking of their content belongs to implementers or callers.
    ''' </summary>
    Property FooterLine As String
    Property HomePageTitle As String
    Property HomePageDescription As String
    Property HomePageKeywords As String
    Property ICBM As String
    Property VerifyV1 As String
    Property MSvalidate As String
    Property GoogleAnalyticsID As String
    Property GoogleTagManagerID As String
    Property AuthorizeNetSealID As String
    Property YahooValidate As String
    Property NewsHeader As String

    Property AddPhoneToPageTitle As Boolean

    ''' <summary>
    ''' Header navigation uses ten fixed numbered slots rather than a collection; adding an eleventh
    ''' means a new member here and in every implementing class, and code that walks the slots has
    ''' to name each one.
    ''' </summary>
    Property HeaderButton1 As ISiteButton
    Property HeaderButton2 As ISiteButton
    Property HeaderButton3 As ISiteButton
    Property HeaderButton4 As ISiteButton
    Property HeaderButton5 As ISiteButton
    Property HeaderButton6 As ISiteButton
    Property HeaderButton7 As ISiteButton
    Property HeaderButton8 As ISiteButton
    Property HeaderButton9 As ISiteButton
    Property HeaderButton10 As ISiteButton

    ''' <summary>
    ''' The footer has twelve numbered slots, two more than the header and top groups, each holding
    ''' one ISiteButton.
    ''' </summary>
    Property FooterButton1 As ISiteButton
    Property FooterButton2 As ISiteButton
    Property FooterButton3 As ISiteButton
    Property FooterButton4 As ISiteButton
    Property FooterButton5 As ISiteButton
    Property FooterButton6 As ISiteButton
    Property FooterButton7 As ISiteButton
    Property FooterButton8 As ISiteButton
    Property FooterButton9 As ISiteButton
    Property FooterButton10 As ISiteButton
    Property FooterButton11 As ISiteButton
    Property FooterButton12 As ISiteButton

    ''' <summary>
    ''' Top buttons again use ten numbered ISiteButton slots, matching the header count.
    ''' </summary>
    Property TopButton1 As ISiteButton
    Property TopButton2 As ISiteButton
    Property TopButton3 As ISiteButton
    Property TopButton4 As ISiteButton
    Property TopButton5 As ISiteButton
    Property TopButton6 As ISiteButton
    Property TopButton7 As ISiteButton
    Property TopButton8 As ISiteButton
    Property TopButton9 As ISiteButton
    Property TopButton10 As ISiteButton

    ''' <summary>
    ''' Nine side panels can be shown, but only seven have an Expand switch below; Category and
    ''' QuickOrder have no matching Expand member.
    ''' </summary>
    Property ShowSideBrand As Boolean
    Property ShowSideVehicle As Boolean
    Property ShowSideTire As Boolean
    Property ShowSideCategory As Boolean
    Property ShowSideQuickOrder As Boolean
    Property ShowSideKeyword As Boolean
    Property ShowSideNewsletter As Boolean
    Property ShowSideLivechat As Boolean
    Property ShowSideSupportCenter As Boolean

    Property ShowPricesToPublic As Boolean

    Property ShowCarAlias As Boolean

    ''' <summary>
    ''' The four side filters are switched separately from the side panels above.
    ''' </summary>
    Property ShowSideFilterCategory As Boolean
    Property ShowSideFilterBrand As Boolean
    Property ShowSideFilterPrice As Boolean
    Property ShowSideFilterRating As Boolean

    Property ExpandSideBrand As Boolean
    Property ExpandSideVehicle As Boolean
    Property ExpandSideTire As Boolean
    Property ExpandSideKeyword As Boolean
    Property ExpandSideNewsletter As Boolean
    Property ExpandSideLiveChat As Boolean
    Property ExpandSideSupportCenter As Boolean

    ''' <summary>
    ''' Feature containers are held as one list object, unlike the numbered button slots above.
    ''' </summary>
    Property FeaturesContainers As IFeaturesContainerList

    ''' <summary>
    ''' The chat kind is an enum while its source is free text; the three Boolean switches below are
    ''' set per page type.
    ''' </summary>
    Property LiveChatType As eLiveChat
    Property LiveChatSource As String
    Property ShowLiveChatOnHomePage As Boolean
    Property ShowLiveChatOnCategoryPage As Boolean
    Property ShowLiveChatOnSearchPage As Boolean

    Property ShowAttachmentInSpecs As Boolean

    Property ShowCartRelated As Boolean
    Property ShowCartRecentlyViewed As Boolean
    Property ShowProductRecentlyViewed As Boolean

    Property ProductImageZoom As Boolean

    ''' <summary>
    ''' The parameterless form gets or replaces the whole ITabButton array, and it is the only way
    ''' to change tabs, because the String-indexed overload below is read-only.
    ''' </summary>
    Property ProductTabs() As ITabButton()
    ''' <summary>
    ''' Looks up a single tab by Name; being read-only, it cannot add or replace a tab.
    ''' </summary>
    ReadOnly Property ProductTabs(ByVal Name As String) As ITabButton

    Property ProductLiveInventoryView As eProductLiveInventoryView
    Property ProductShowBrand As Boolean

    ''' <summary>
    ''' Default listing view, page size and sort order; ViewDefaultItemsPerPage is an unconstrained
    ''' Integer, so the interface does not rule out zero or negative values.
    ''' </summary>
    Property ViewDefault As eViewDefault
    Property ViewDefaultItemsPerPage As Integer
    Property ViewDefaultSort As eProductSort

    Property ViewResultDescription As eViewResultDescription
    ''' <summary>
    ''' The description length is a separate Integer beside the description mode enum above it.
    ''' </summary>
    Property ViewResultDescriptionLength As Integer

    ''' <summary>
    ''' Six home search kinds, Brand, Category, Vehicle, Wheels, Tires and Keyword, follow one
    ''' pattern: a Boolean switch and a Title String here plus a Caption String in the next group,
    ''' so a new kind needs all three members.
    ''' </summary>
    Property HomeSearchBrand As Boolean
    Property HomeSearchBrandTitle As String
    Property HomeSearchCategory As Boolean
    Property HomeSearchCategoryTitle As String
    Property HomeSearchVehicle As Boolean
    Property HomeSearchVehicleTitle As String
    Property HomeSearchWheels As Boolean
    Property HomeSearchWheelsTitle As String
    Property HomeSearchTires As Boolean
    Property HomeSearchTiresTitle As String
    Property HomeSearchKeyword As Boolean
    Property HomeSearchKeywordTitle As String

    Property HomeSearchBrandCaption As String
    Property HomeSearchCategoryCaption As String
    Property HomeSearchVehicleCaption As String
    Property HomeSearchWheelsCaption As String
    Property HomeSearchTiresCaption As String
    Property HomeSearchKeywordCaption As String

    ''' <summary>
    ''' The default home search is chosen through an enum rather than through one of the six Boolean
    ''' switches above.
    ''' </summary>
    Property HomeSearchDefault As eHomeSearchDefault
    Property HomeSearchMouseActivate As Boolean

    Property HomeSearchMenuType As eSearchMenuType

    Property HomeShowAboutUs As Boolean
    Property HomeShowNews As Boolean
    Property HomeShowSideMenu As Boolean

    ''' <summary>
    ''' HTML fragments are stored as raw Strings, mostly in Top and Bottom pairs per page area; the
    ''' interface does not define any encoding or checking for them.
    ''' </summary>
    Property HomeBannerHTMLTop As String
    Property HomeBannerHTMLBottom As String
    Property HomeFeatureHTMLTop As String
    Property HomeFeatureHTMLBottom As String

    Property HomeReviewHTMLTop As String

    Property CategoriesHTMLTop As String
    Property BrandsHTMLTop As String

    Property FooterHTMLTop As String
    Property FooterHTMLBottom As String

    Property HeaderHTMLTop As String
    Property HeaderHTMLBottom As String

    Property CartHTMLBottom As String
    Property CartUpsellHTMLTop As String

    Property ClickToCallURL As String


    Property ShowPartNumbers As Boolean
    Property ShowManufacturerPartNumbers As Boolean

    Property ShowRelatedProducts As Boolean

    Property ShowLinkParnerDescriptions As Boolean
    Property ExpandLinkPartners As Boolean

    Property ShowNewFeaturedIcon As Boolean

    Property VisitorTrackingID As String

    ''' <summary>
    ''' Nine social network URLs; SocialNetworkAvailable below is read-only, so it cannot be set
    ''' directly and its value comes from the implementation.
    ''' </summary>
    Property SocialNetworkBloggerURL As String
    Property SocialNetworkTwitterURL As String
    Property SocialNetworkFacebookURL As String
    Property SocialNetworkMySpaceURL As String
    Property SocialNetworkFlickrURL As String
    Property SocialNetworkLinkedInURL As String
    Property SocialNetworkYouTubeURL As String
    Property SocialNetworkVimeoURL As String
    Property SocialNetworkEbayURL As String
    ReadOnly Property SocialNetworkAvailable As Boolean

    Property EnableQuickView As Boolean
    Property EnableImageFlip As Boolean

    Property ShowBrandInSearchResult As Boolean

    ''' <summary>
    ''' Duration and Type are writable Integers, but StoreVisitorActivity itself is read-only and
    ''' cannot be switched on by assignment.
    ''' </summary>
    Property StoreVisitorActivityDuration As Integer
    ReadOnly Property StoreVisitorActivity As Boolean
    Property StoreVisitorActivityType As Integer

    Property PayLeapSealID As String

    Property LockCarFilter As Boolean
    Property FiltersToExpand As Integer

    Property SelectProductFirstChoice As Boolean

    ''' <summary>
    ''' Six Boolean quote switches, followed by two text Strings and the price style enum.
    ''' </summary>
    Property QuoteActivate As Boolean
    Property QuoteNotes As Boolean
    Property QuoteAddress As Boolean
    Property QuotePriceFound As Boolean
    Property QuoteOffer As Boolean
    Property QuoteTime As Boolean

    Property QuoteText As String
    Property QuoteMessage As String

    Property QuotePriceStyle As eQuotePriceStyle
    Property QuoteContactType As Boolean

    Property QuoteLinkText As String
    Property QuoteStockText As String

    Property CacheProductApplicationsOnSearch As Boolean

    Property SocialBarID As String

    Property TheFindID As String

    Property CheckoutTermsConditions As Boolean
    Property CheckoutIpAddress As Boolean

    Property ShowPhoneOnHeader As Boolean

    ''' <summary>
    ''' The message String sits beside DisableRegistration, but the interface does not tie them, so
    ''' either can be set without the other.
    ''' </summary>
    Property DisableRegistration As Boolean
    Property DisableRegistrationMessage As String

    Property DisableLogin As Boolean

    Property HideCart As Boolean

    Property HitTailID As String

    Property AllowTicketSubmit As Boolean
    Property TicketServiceBoardID As Integer
    Property ShowCategoryProductCount As Boolean

    Property WoopraID As String

    Property VigLinkID As String

    Property AllowGuestCheckout As Boolean
    Property NoHeaderButtonsHomePage As Boolean
    Property TopCartCaption As String
    Property HeaderButtonAlign As eAlignment

    Property HideGenealImage As Boolean
    ''' <summary>
    ''' Trust badge settings live in their own IGoogleTrustBadge object rather than in flat
    ''' properties here.
    ''' </summary>
    Property GoogleTrustBadge As IGoogleTrustBadge

    ''' <summary>
    ''' Read-only and parameterized by Wrapped, so the list can be fetched in two forms but never
    ''' assigned; it changes only through AddHeaderVideo and RemoveHeaderVideos below.
    ''' </summary>
    ReadOnly Property HeaderVideos(ByVal Wrapped As Boolean) As String()
    ReadOnly Property RandomHeaderVideo As String

    ''' <summary>
    ''' These two subs are the only members that change the header video list, and each takes a
    ''' single String ID.
    ''' </summary>
    Sub AddHeaderVideo(ByVal ID As String)
    Sub RemoveHeaderVideos(ByVal ID As String)

    Property UserVoiceActive As Boolean
    Property UserVoiceKey As String
    Property UserVoiceHost As String
    Property UserVoiceForum As String
    Property UserVoiceAlign As String
    Property UserVoiceLang As String
    Property UserVoiceBackColor As String
    Property UserVoiceTextColor As String
    Property UserVoiceHoverColor As String

    Property snsFacebook As Boolean
    Property snsTweeter As Boolean
    Property snsLinkedIn As Boolean
    Property snsEmail As Boolean
    Property snsHideHome As Boolean

    Property snlFacebook As Boolean
    Property snlGoogle As Boolean

    ''' <summary>
    ''' Of the two restriction members below, only ImageRestrinctionList can be written;
    ''' ImageRestrictions is a read-only String array.
    ''' </summary>
    Property WatermarkPosition As eImageOverlayPosition
    Property ImageRestrinctionList As String
    Property ImageAllowThirdParty As Boolean
    ReadOnly Property ImageRestrictions As String()

    Property searchProducts As Boolean
    Property searchArticles As Boolean
    Property searchInfoPages As Boolean
    Property searchVehicles As Boolean
    Property searchAutoCompleteWords As Boolean
    Property searchAutoCompleteWordsSuggest As Boolean
    Property searchAutoCompleteWordsApproximate As Boolean
    Property searchAutoCompleteProducts As Boolean
    ''' <summary>
    ''' searchPriceThreshold is a Decimal, while SearchThreshold further down is an Integer; they
    ''' are separate settings.
    ''' </summary>
    Property searchPriceThreshold As Decimal

    Property showAmazonResults As Boolean
    Property amazonResultsID As String
    Property amazonResultsCategory As String

    Property AllowCartEstimateShipping As Boolean
    Property ShowVehicleType As Boolean
    ''' <summary>
    ''' Three per-size cache compression levels as Integers; the interface sets no range on them.
    ''' </summary>
    Property ImageTinyCacheCompression As Integer
    Property ImageSmallCacheCompression As Integer
    Property ImageLargeCacheCompression As Integer
    Property SearchThreshold As Integer

    ''' <summary>
    ''' AfterLoginPage is an Integer setting, with AfterLoginPageURL kept as a separate String
    ''' beside it.
    ''' </summary>
    Property AfterLoginPage As Integer
    Property AfterLoginPageURL As String

    Property ShowAutomotiveSubmodel As Boolean
    Property DemoMode As Boolean
    Property KeepWishListItems As Boolean

    Property ShowHeaderSearch As Boolean

    ''' <summary>
    ''' Ticket board and task numbers are plain Integers, like TicketServiceBoardID above.
    ''' </summary>
    Property PriceQuoteTicketBoardID As Integer
    Property PriceQuoteTicketTaskID As Integer
    Property PriceMatchTicketTaskID As Integer
    Property PriceQuoteShoppingList As Boolean
    Property PriceQuoteShoppingListText As String
    Property PriceQuoteShoppingListThankyou As String
    Property PriceQuoteShoppingListResubmit As Boolean

    Property AmazonAssociateTag As String
    Property AmazonAccessKeyId As String
    Property AmazonSecretAccessKey As String

    Property ShowCustomerNumber As Boolean

    Property YotpoAppKey As String
    Property YotpoSecret As String
    ''' <summary>
    ''' ShowReviews is writable, but IsReviewActive is read-only, so it is not set by assignment
    ''' together with ShowReviews.
    ''' </summary>
    Property ShowReviews As Boolean
    ReadOnly Property IsReviewActive As Boolean


    Property AllowRedimCredit As Boolean
    Property AllowDiscountCode As Boolean

    Property ShowBuyButton As Boolean
    Property ShowQtyOnDetails As Boolean
    Property ShowQtyOnCart As Boolean

    ''' <summary>
    ''' GetWebFavoriteIcon returns a System.Drawing.Icon, while the two Save functions declare no
    ''' return type, so in Visual Basic they return Object and a caller must convert any result.
    ''' </summary>
    Function GetWebFavoriteIcon() As System.Drawing.Icon
    Function SaveWebFavoriteIcon(ByVal Img As Icon)
    Function SaveWebLogo(ByVal Img As Image, ByVal Format As ImageFormat)

    Property MustLoginToView As Boolean
    Property MustLoginToViewSrict As Boolean
    Property AssignedProductsOnly As Boolean

    Property InventoryRequired As Boolean
    Property RequireShippingToOrder As Boolean

    Property ShowPricesInWishlist As Boolean

    Property SideCategoryNameLength As Integer

    Property SessionExpireMin As Integer

    Property HomePageOverrideURL As String

    Property CustomShoppingList As Boolean
    Property CustomShoppingListRegistry As Boolean

    Property RelatedProductsText As String
    Property AddToWishlistText As String
    Property AddToCartText As String
    Property AddedToWishlistText As String


    ''' <summary>
    ''' Auto approval settings: the term is an eAccountNetTerms value, and the overdraft and minimum
    ''' order amounts are Double, so they hold fractional sums with floating-point rounding.
    ''' </summary>
    Property NetAutoApprove As Boolean
    Property NetAutoTerm As eAccountNetTerms
    Property NetAutoMaxOverdraft As Double
    Property NetAutoDropshipping As Boolean
    Property NetAutoMinOrder As Double

    Property DropDownCaption As String
    Property DropDownWidth As Integer
    Property HideDropdownSingleChoice As Boolean

    Property ShowPriceRange As Boolean

    Property HideShippingTime As Boolean

    Property ShowPriceComboDropdown As Boolean

    ''' <summary>
    ''' Minimum order counts are Integers; the interface does not bar zero or negative values.
    ''' </summary>
    Property BoughtTogetherMinOrders As Integer
    Property AlsoBoughtMinOrders As Integer

    Property ShowAppListPrice As Boolean
    Property ShowAppListPartNo As Boolean

    Property FilterPosition As eFilterPosition

    Property ProductFloatingPriceBox As Boolean

    Property ShowProductSpecs As Boolean

    Property SearchOneEntryPerProduct As Boolean
    Property SearchHideOutOfStock As Boolean
    Property SearchExpandAttributes As Boolean

    Property ContactHTMLTop As String

    Property BulletsBelowImage As Boolean

    Property ComboPackageIncludes As Boolean

    Property AllowWishlist As Boolean
    Property WishlistName As String

    Property MobileHeaderText As String
    Property MobileHeaderType As eMobileHeaderType

    Property DesktopHeaderText As String
    ''' <summary>
    ''' The desktop header reuses the eMobileHeaderType enum, so both headers draw on one set of
    ''' choices.
    ''' </summary>
    Property DesktopHeaderType As eMobileHeaderType

    Property CheckProductInWishlist As Boolean

    Property ShowFrequentlyOrdered As Boolean

    Property AllowReorder As Boolean

    Property MergeOverviewApplicationsTabs As Boolean

    Property ActivateIFrameBuster As Boolean

    Property RelatedProductsInDetails As eRelatedProductView

    ''' <summary>
    ''' Both are Int16, so values must fit from -32768 to 32767; converting an Integer such as 40000
    ''' into either throws an OverflowException.
    ''' </summary>
    Property ThumbnailSize As Int16
    Property ThumbnailPerRow As Int16

    Property CheckoutItemsNote As Boolean
    Property CheckoutGiftMessage As Boolean
    Property CheckoutPreOrder As Boolean
    Property CheckoutConfirmation As Boolean
    Property CheckoutShippingETA As Boolean
    ''' <summary>
    ''' CheckoutCountdown is the one Integer among these checkout settings; the rest are Boolean.
    ''' </summary>
    Property CheckoutCountdown As Integer
    Property CheckoutIgnoreFailedCharge As Boolean
    Property CheckoutFoundUs As Boolean

    Property FilterOnProductPage As Boolean
    Property FilterOnProductPageHideChoice As Boolean

    Property CategoryDropdownShortcut As Boolean

    Property CheckoutThankyouHTML As String
    Property CheckoutShippingHTMLBelow As String
    Property CheckoutShippingFailMessage As String

    Property LoginMyAccountHTMLTop As String
    Property LoginMyAccountHTMLBottom As String

    Property LoginHTMLTop As String
    Property LoginHTMLBottom As String

    Property LoginCheckoutHTMLTop As String
    Property LoginCheckoutHTMLBottom As String

    Property LoginRestrictedHTMLTop As String
    Property LoginRestrictedHTMLBottom As String

    ''' <summary>
    ''' RegistrationFields, and the AutoShip intervals and discount codes below, are each a single
    ''' String, so any list inside them has a format the interface does not define.
    ''' </summary>
    Property RegistrationFields As String

    Property AutoShipActivate As Boolean
    Property AutoShipAllowEndDate As Boolean
    Property AutoShipLockStartDate As Boolean
    Property AutoShipDefaultDay As Integer
    Property AutoShipMinChangeDays As Integer
    Property AutoShipIntervals As String
    Property AutoShipDiscountCodes As String
    Property AutoShipNeedMoreDiscount As Boolean
    Property AutoShipAllowCancel As Boolean
    Property AutoShipDefaultChoice As Boolean

    Property ContinueShoppingURL As String

    Property TrafficSourceRequired As Boolean

#End Region

    ''' <summary>
    ''' IsDirty is writable, so callers can set or clear it directly; IsLoaded is read-only and left
    ''' to the implementation.
    ''' </summary>
    Property IsDirty As Boolean
    ReadOnly Property IsLoaded As Boolean
End Interface
